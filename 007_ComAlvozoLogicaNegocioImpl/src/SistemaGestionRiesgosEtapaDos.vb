Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports Com.Alvozo.Core.MaquinaDeEstados
Imports Com.Alvozo.Modelo

''' <summary>
''' Etapa dos del sistema de gestión de riesgos: categorías de riesgo del estudio, sus amenazas,
''' la documentación de cada amenaza y los perfiles de riesgo inherente.
''' </summary>
Public Class SistemaGestionRiesgosEtapaDos
    Implements ISistemaGestionRiesgosEtapaDos

#Region "Categorías de riesgo"
    ''' <summary>
    ''' Pure pass-through to the GestorEstudioCategoriaRiesgo singleton. The company id and the
    ''' study id are forwarded in the order received, and this layer adds no transaction, validation
    ''' or state change of its own.
    ''' </summary>
    Public Function ConsultarCategoriasRiesgoEmpresa(ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasRiesgoEmpresa
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasRiesgoEmpresa(IdEmpresa, idEstudio)
    End Function

    ''' <summary>
    ''' The whole dataset goes to the manager singleton. Any transaction that groups the
    ''' applicable-risk rows is opened there, not in this class.
    ''' </summary>
    Public Sub GuardarRiesgosAplicables(ByVal dsEstudioCategoria As DsEstudioCategoria) Implements ISistemaGestionRiesgosEtapaDos.GuardarRiesgosAplicables
        GestorEstudioCategoriaRiesgo.getInstance.GuardarRiesgosAplicables(dsEstudioCategoria)
    End Sub

    ''' <summary>
    ''' Reemplaza la calificación Churman del estudio por la recibida y retorna las categorías en
    ''' la posición que les da esa calificación.
    ''' </summary>
    Public Function GuardarCalificacionChurman(ByVal calificacion As DsCalificacion) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.GuardarCalificacionChurman
        ' Every service in this method comes from LocalizadorAccesoDatos and is cast with CType.
        ' If a registered service has another type, the cast throws InvalidCastException before
        ' any write is attempted.
        Dim dao As IDaoPriorizaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPriorizaCategoria), IDaoPriorizaCategoria)
        Dim daoCategoria As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The study id is taken from the first rating row, and it is read before BeginTran. The
        ' dataset must therefore hold at least one row, or the method throws before any
        ' transaction exists.
        Dim idEstudio As Integer = calificacion.TblCalificacion(0).idEstudio
        Try
            db.BeginTran()
            ' The delete runs before any insert and uses the same db. The stored rating is
            ' therefore replaced by the received rows instead of merged with them. Which stored
            ' rows the delete removes is decided by the DAO from the dataset it receives.
            dao.EliminarCalificacionChurman(calificacion, db)
            ' Each received row is written on its own call. All of them share the one db, so they
            ' commit or roll back together with the delete above.
            For Each fila As DsCalificacion.TblCalificacionRow In calificacion.TblCalificacion
                dao.GuardarCalificacionChurman(fila, db)
            Next
            ' The commit is reached only after the delete and every insert have succeeded. No
            ' partial rating is ever committed by this method.
            db.CommitTran()
        Catch ex As Exception
            ' Any exception from the delete or an insert rolls back the work and is rethrown to
            ' the caller. The Finally block closes the connection whether the commit happened or
            ' not.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' This query runs only after the commit and close, so the positions it returns reflect the
        ' rating just saved. If the save failed, the rethrown exception leaves the method before
        ' this line and no positions are read.
        Return daoCategoria.ConsultarPosicionPorImpactoDeCategoriasPorEstudioPorChurman(idEstudio)
    End Function

    ''' <summary>
    ''' Forwards the study id to the manager singleton and returns its dataset as is.
    ''' </summary>
    Public Function ConsultarCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasPorEstudio
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasPorEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Report variant, delegated to the manager singleton with the same study id.
    ''' </summary>
    Public Function ReporteConsultarCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ReporteConsultarCategoriasPorEstudio
        Return GestorEstudioCategoriaRiesgo.getInstance.ReporteConsultarCategoriasPorEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Delegated to the manager singleton. Which categories count as critical is decided there.
    ''' </summary>
    Public Function ConsultarCategoriasCriticasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasCriticasPorEstudio
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasCriticasPorEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' The manager method called is ConsultarCategoriasPorEstudioConManejoEstado. The
    ''' actualizarEstado flag is passed unchanged, so any state change it triggers happens inside
    ''' the manager.
    ''' </summary>
    Public Function ConsultarCategoriasCriticasPorEstudioConManejoEstado(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasCriticasPorEstudioConManejoEstado
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasPorEstudioConManejoEstado(idEstudio, actualizarEstado)
    End Function

    ''' <summary>
    ''' Saving of the critical-risk selection is delegated whole to the manager singleton.
    ''' </summary>
    Public Sub GuardarRiesgosCriticos(ByVal dsEstudioCategoria As DsEstudioCategoria) Implements ISistemaGestionRiesgosEtapaDos.GuardarRiesgosCriticos
        GestorEstudioCategoriaRiesgo.getInstance.GuardarRiesgosCriticos(dsEstudioCategoria)
    End Sub

    ''' <summary>
    ''' Uses GestorEstudio rather than the category manager. The participant number is stored
    ''' against the study, not against a category.
    ''' </summary>
    Public Sub AdicionarNumeroParticipante(ByVal idEstudio As Integer, ByVal numeroParticipante As Integer) Implements ISistemaGestionRiesgosEtapaDos.AdicionarNumeroParticipante
        GestorEstudio.getInstance.AdicionarNumeroParticipante(idEstudio, numeroParticipante)
    End Sub

    Public Function ConsultarCalificacionChurmanPoridEstudio(ByVal idEstudio As Integer) As DsCalificacion Implements ISistemaGestionRiesgosEtapaDos.ConsultarCalificacionChurmanPoridEstudio
        ' Read straight from the DAO with no transaction. It returns whatever rating
        ' GuardarCalificacionChurman last committed for the study.
        Dim dao As IDaoPriorizaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPriorizaCategoria), IDaoPriorizaCategoria)
        Return dao.ConsultarCalificacionChurmanPoridEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Delegated to the manager singleton. The impact ranges read here are the ones GuardarDelphy
    ''' rebuilds for the study.
    ''' </summary>
    Public Function ConsultarRangoImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarRangoImpactoDeCategoriasPorEstudio
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarRangoImpactoDeCategoriasPorEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Delegated to the manager singleton with the study id only.
    ''' </summary>
    Public Function ConsultarCategoriasDeRiesgoSegunPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasDeRiesgoSegunPriorizacion
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasDeRiesgoSegunPriorizacion(idEstudio)
    End Function

    ''' <summary>
    ''' The Churman variant also needs the company id, which is forwarded alongside the study id.
    ''' </summary>
    Public Function ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman(idEstudio, idEmpresa)
    End Function

    ''' <summary>
    ''' Delegated to the manager singleton for categories that have not yet been prioritised.
    ''' </summary>
    Public Function ConsultarCategoriasDeRiesgoSinRealizarPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaDos.ConsultarCategoriasDeRiesgoSinRealizarPriorizacion
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasDeRiesgoSinRealizarPriorizacion(idEstudio)
    End Function
#End Region

#Region "Delphy"
    ''' <summary>
    ''' Guarda la evaluación Delphy, da al estudio sus rangos de impacto y a cada categoría el
    ''' rango en que cae su puntaje, y deja marcado el estudio como evaluado por Delphy.
    ''' </summary>
    Public Function GuardarDelphy(ByVal delphy As Modelo.DsDelphy) As Integer Implements ISistemaGestionRiesgosEtapaDos.GuardarDelphy
        ' Three DAOs and one db are obtained. All writes in this method go through that single db,
        ' so the evaluation, the ranges, the category links and the study flag share one
        ' transaction.
        Dim dao As IDaoPriorizaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPriorizaCategoria), IDaoPriorizaCategoria)
        Dim daoCategoria As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Dim daoEstudio As IDaoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim id As Integer
        ' The first TblDelphy row supplies both the study id and the two participant values used
        ' for the maximum below. It is read before the transaction, so the dataset needs at least
        ' one row there.
        Dim idEstudio As Integer = delphy.TblDelphy(0).idEstudio
        ' Puntaje máximo como lo calcula la página: (categorías - 1) x participantes (los votos de una pareja).
        Dim puntajeMaximo As Integer = (delphy.TblEstudioCategoria.Count - 1) * CInt(delphy.TblDelphy(0).valorHorizontal + delphy.TblDelphy(0).valorVertical)
        ' Index nivel - 1 holds the identifier returned for the range of level nivel. The first
        ' loop fills the array and the second loop reads it, so every range must be inserted
        ' before any category is assigned.
        Dim rangos(4) As Integer
        Try
            db.BeginTran()
            ' The identifier the DAO returns for the saved evaluation is the value this method
            ' returns after the commit.
            id = dao.GuardarDelphy(delphy, db)
            ' Niveles de impacto 1 a 5 (idImpactoCategoria = valor): la escala de 0 al máximo en
            ' partes iguales; el último rango termina en el máximo.
            daoCategoria.EliminarRangosImpactoPorEstudio(idEstudio, db)
            ' Each range's upper limit is puntajeMaximo * nivel \ 5 with integer division. With a
            ' maximum of 25 the limits are 5, 10, 15, 20 and 25. With a maximum of 7 they are 1,
            ' 2, 4, 5 and 7. The fifth limit always equals the maximum.
            For nivel As Integer = 1 To 5
                ' The earlier ranges of the study were deleted just above within the same
                ' transaction. The InsertarRangoImpacto return value is kept as the range's
                ' identifier for the category update further down.
                rangos(nivel - 1) = daoCategoria.InsertarRangoImpacto(idEstudio, nivel, puntajeMaximo * nivel \ 5, db)
            Next
            ' Every category row in the received dataset is assigned a level. An empty category
            ' table leaves the new ranges in place with no category pointing at them.
            For Each categoria As DsDelphy.TblEstudioCategoriaRow In delphy.TblEstudioCategoria
                Dim nivel As Integer = 1
                ' The level climbs while the score exceeds the current level's limit, so each
                ' limit is inclusive. With a maximum of 25, a score of 12 passes 5 and 10 but not
                ' 15 and lands in level 3. A score of exactly 10 stays in level 2.
                While nivel < 5 AndAlso categoria.puntajeObtenido > puntajeMaximo * nivel \ 5
                    ' The nivel < 5 guard caps the result at level 5. A score above the maximum,
                    ' such as 30 against 25, lands in the last range, and zero or negative scores
                    ' stay in level 1.
                    nivel += 1
                End While
                ' The category is linked to the identifier stored for its level, not to the level
                ' number itself.
                daoCategoria.ActualizarConIdRangoImpactoUnEstudioCategoria(categoria.idEstudioCategoria, rangos(nivel - 1), db)
            Next
            ' The study is flagged as Delphy-evaluated inside the same transaction. If any earlier
            ' write fails, the flag is rolled back with everything else.
            daoEstudio.ActualizarCampoEvaluacionDelphy(delphy.TblDelphy(0).idEstudio, True, db)
            ' The commit makes the evaluation, the rebuilt ranges, the category links and the flag
            ' visible together.
            db.CommitTran()
        Catch ex As Exception
            ' Any failure rolls back the evaluation, the range deletion and the inserts, and
            ' rethrows. The Finally block closes the connection in both outcomes.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' Reached only after a successful commit. A failure leaves through the rethrow, so no
        ' identifier is returned for a rolled-back save.
        Return id
    End Function

    Public Function ConsultarDelphy(ByVal idEstudio As Integer) As DsDelphy Implements ISistemaGestionRiesgosEtapaDos.ConsultarDelphy
        ' Read directly through the prioritisation DAO with no transaction, returning the stored
        ' Delphy evaluation of the study.
        Dim dao As IDaoPriorizaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPriorizaCategoria), IDaoPriorizaCategoria)
        Return dao.ConsultarDelphy(idEstudio)
    End Function

    ''' <summary>
    ''' Rangos de impacto con que se evaluaron las categorías del estudio.
    ''' </summary>
    Public Function ConsultaReporteDelphyUno(ByVal idEstudio As Integer) As DsRangoImpacto Implements ISistemaGestionRiesgosEtapaDos.ConsultaReporteDelphyUno
        ' Reads the impact ranges through the category DAO. These are the ranges GuardarDelphy
        ' last inserted for the study.
        Dim dao As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Return dao.ConsultaReporteDelphyUno(idEstudio)
    End Function

    Public Function ConsultaReporteDelphyDos(ByVal idEstudio As Integer) As DsDelphy Implements ISistemaGestionRiesgosEtapaDos.ConsultaReporteDelphyDos
        ' Despite the report name, this calls ConsultaRangosDeEvaluacion on the category DAO and
        ' returns its DsDelphy unchanged.
        Dim dao As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Return dao.ConsultaRangosDeEvaluacion(idEstudio)
    End Function
#End Region

#Region "Amenazas del estudio"
    ''' <summary>
    ''' The manager method called is ConsultarEstudioAmenazaPoridEstudio, with the study id
    ''' forwarded.
    ''' </summary>
    Public Function ConsultarAmenazasPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorIdEstudio
        Return GestorEstudioAmenaza.getInstance.ConsultarEstudioAmenazaPoridEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Relaciona cada amenaza con la categoría del estudio. Una amenaza que aún no está en el
    ''' estudio se agrega primero a él, seleccionada.
    ''' </summary>
    Public Sub GuardarAmenazasEstudio(ByVal dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio) Implements ISistemaGestionRiesgosEtapaDos.GuardarAmenazasEstudio
        ' The two DAOs and the db are obtained before the transaction. Every write below goes
        ' through that db, so threat creation and category links succeed or fail together.
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoRiesgoAmenaza As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' Each row links one threat to one category of the study. It carries the threat,
            ' study, company and user ids that are copied into a new study-threat row when one is
            ' needed.
            For Each fila As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow In dsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudio
                ' The count uses the transaction's db, so it sees threats inserted by earlier rows
                ' of this same batch. A threat that appears in several rows is added to the study
                ' only once.
                If daoEstudioAmenaza.ContarAmenazaEnEstudioAmenazaPorEstudio(fila.idAmenaza, fila.idEstudio, db) = 0 Then
                    Dim amenaza As New DsEstudioAmenaza
                    ' A separate typed dataset is built just to hold the new study-threat row.
                    ' Only the threat, study, company and user ids are copied from the link row.
                    Dim filaAmenaza As DsEstudioAmenaza.TblEstudioAmenazaRow = amenaza.TblEstudioAmenaza.NewTblEstudioAmenazaRow()
                    filaAmenaza.idAmenaza = fila.idAmenaza
                    filaAmenaza.idEstudio = fila.idEstudio
                    filaAmenaza.idEmpresa = fila.idEmpresa
                    filaAmenaza.idUsuario = fila.idUsuario
                    amenaza.TblEstudioAmenaza.AddTblEstudioAmenazaRow(filaAmenaza)
                    ' The insert runs first. The selection flag is set on the row only afterwards
                    ' and is persisted by the separate update call that follows.
                    daoEstudioAmenaza.InsertarAmenaza(filaAmenaza, db)
                    filaAmenaza.seleccion = True
                    ' After this update the newly added threat counts as selected in the study. A
                    ' threat that was already in the study keeps its existing selection untouched.
                    daoEstudioAmenaza.ActualizarEstudioAmenazaConAmenazasSeleccionadas(filaAmenaza, db)
                End If
                ' The identifier returned for the new link is written back into the caller's row.
                ' If a later row fails and the transaction rolls back, the identifiers already
                ' written into earlier rows remain in the caller's dataset.
                fila.idRiesgoAmenazaEstudio = daoRiesgoAmenaza.InsertarRiesgoAmenazaEstudio(fila, db)
            Next
            ' The commit runs only after every row has been processed.
            db.CommitTran()
        Catch ex As Exception
            ' Any failure rolls back all links and study-threat rows created in this call, then
            ' rethrows. The connection is closed in Finally.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Quita la relación de cada amenaza con la categoría. La amenaza sale del estudio cuando ya
    ''' no queda relacionada con ninguna otra categoría; si tiene controles identificados no se
    ''' quita nada.
    ''' </summary>
    Public Sub EliminarAmenazasEstudio(ByVal dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio) Implements ISistemaGestionRiesgosEtapaDos.EliminarAmenazasEstudio
        ' Three DAOs are needed here: one for study threats, one for the category links, and one
        ' to look up controls. All the deletes share the db obtained next.
        Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
        Dim daoRiesgoAmenaza As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        Dim daoControl As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            For Each fila As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow In dsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudio
                ' The link is removed before counting. That way the count below reflects only the
                ' links left for this threat in the study.
                daoRiesgoAmenaza.EliminarRiesgoAmenazaEstudio(fila.idRiesgoAmenazaEstudio, db)
                ' Zero remaining links means no other category of the study still uses the threat.
                ' Only then is its removal from the study considered.
                If daoRiesgoAmenaza.ContarAmenazaEnRiesgoAmenazaEstudio(fila.idAmenaza, fila.idEstudio, db) = 0 Then
                    Dim amenaza As DsEstudioAmenaza = daoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAndIdAmenaza(fila.idEstudio, fila.idAmenaza)
                    ' If no study-threat row is found, only the link is removed for this input row
                    ' and processing moves on.
                    If amenaza.TblEstudioAmenaza.Count > 0 Then
                        ' Controls are looked up by the study-threat id of the first row found,
                        ' using the transaction's db.
                        Dim controles As DsEstudioAmenazaControl = daoControl.ConsultarExistenciaDeControlesPorAmenazaParaActualizarEstudioAmenaza(amenaza.TblEstudioAmenaza(0).idEstudioAmenaza, db)
                        ' Any control makes the whole call fail. The business exception is thrown
                        ' inside the Try, so the Catch rolls back every link and study-threat
                        ' deletion made for earlier rows too, and nothing is removed.
                        If controles.TblEstudioAmenazaControl.Count > 0 Then
                            Dim elError As New ErrorLogicaNegocio()
                            Dim elException As New ExceptionLogicaNegocio()
                            ' The message comes from the DescripcionErrores resource, with the
                            ' threat id filled into its placeholder.
                            elError.Descripcion = String.Format(My.Resources.DescripcionErrores.AmenazaExistenteEnAmenazaControlEstudio, fila.idAmenaza)
                            elException.agregarError(elError)
                            Throw elException
                        End If
                        ' The threat leaves the study only when it has no links left and no
                        ' controls. The first row of the lookup is the one deleted.
                        daoEstudioAmenaza.EliminarAmenaza(amenaza.TblEstudioAmenaza(0), db)
                    End If
                End If
            Next
            ' The commit is reached only if no row hit the controls check or any other error.
            db.CommitTran()
        Catch ex As Exception
            ' The rollback undoes all deletions in this call, including the one that raised the
            ' business exception. That exception is then rethrown unchanged to the caller.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarAmenazaPoridEstudioAndidCategoria(ByVal idEstudio As Integer, ByVal idCategoria As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazaPoridEstudioAndidCategoria
        ' Read directly through the link DAO, filtered by study and category with no transaction.
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        Return dao.ConsultarAmenazaPoridEstudioAndidCategoria(idEstudio, idCategoria)
    End Function

    Public Function ConsultarEstudioAmenazaPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza
        ' Delegated to the study-threat manager singleton with the study-threat id.
        Return GestorEstudioAmenaza.getInstance.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
    End Function

    Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal IdEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario
        ' Delegated to the scenario manager singleton with both identifiers, in the order
        ' received.
        Return GestorEstudioAmenazaEscenario.getInstance.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(IdEstudioAmenaza, idEstudioEscenario)
    End Function

    Public Function ConsultarAmenazasAndRiesgoInherentePorEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasAndRiesgoInherentePorEstudio
        ' Delegated to the study-threat manager. The actualizarEstado flag is passed unchanged, so
        ' any workflow state change happens inside the manager.
        Return GestorEstudioAmenaza.getInstance.ConsultarAmenazasAndRiesgoInherentePorEstudio(idEmpresa, idEstudio, actualizarEstado)
    End Function

    Public Sub GuardarSeleccionAmenazas(ByVal dsSeleccionAmenazas As DsEstudioAmenaza) Implements ISistemaGestionRiesgosEtapaDos.GuardarSeleccionAmenazas
        ' Persisting the selection is delegated whole to the study-threat manager.
        GestorEstudioAmenaza.getInstance.GuardarSeleccionAmenazas(dsSeleccionAmenazas)
    End Sub

    Public Sub FijarEstadoTerminadoDocumentacionAmenazas(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.FijarEstadoTerminadoDocumentacionAmenazas
        ' Marking the threat documentation step as finished is handled by the study-threat
        ' manager, not by FijarEstadoTerminado in this class.
        GestorEstudioAmenaza.getInstance.FijarEstadoTerminadoDocumentacionAmenazas(idEstudio)
    End Sub

    ''' <summary>
    ''' False cuando alguna área del estudio aún no está relacionada con ninguna amenaza.
    ''' </summary>
    Public Function ConsultarAreasNoRelacionadasConAmenazas(ByVal idEstudio As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaDos.ConsultarAreasNoRelacionadasConAmenazas
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' The result is True only when the query's first table has no rows, meaning every area is
        ' related to a threat. The query must return at least one table.
        Return dao.AreaOrganizacionalSinAmenaza(idEstudio).Tables(0).Rows.Count = 0
    End Function

    ''' <summary>
    ''' False cuando algún escenario del estudio aún no está relacionado con ninguna amenaza.
    ''' </summary>
    Public Function ConsultarEscenariosNoRelacionadasConAmenazas(ByVal idEstudio As Integer) As Boolean Implements ISistemaGestionRiesgosEtapaDos.ConsultarEscenariosNoRelacionadasConAmenazas
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Same rule as the area check: True only when the first table of the scenario query comes
        ' back empty.
        Return dao.EscenarioSinAmenaza(idEstudio).Tables(0).Rows.Count = 0
    End Function

    Public Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarAreasPorIdEstudio
        ' Delegated to the area manager singleton.
        Return GestorEstudioArea.getInstance.ConsultarAreasPorIdEstudio(idEstudio)
    End Function

    Public Function ConsultarAreasOrgAsociadasAIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarAreasOrgAsociadasAIdEstudio
        ' Makes the same manager call as ConsultarAreasPorIdEstudio, so both methods return the
        ' same result for a given study.
        Return GestorEstudioArea.getInstance.ConsultarAreasPorIdEstudio(idEstudio)
    End Function

    Public Function ConsultarEscenariosPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarEscenariosPorIdEstudio
        ' Delegated to the scenario manager singleton.
        Return GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudio(idEstudio)
    End Function
#End Region

#Region "Documentación de la amenaza"
    Public Function ConsultarVulnerabilidadesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaVulnerabilidad Implements ISistemaGestionRiesgosEtapaDos.ConsultarVulnerabilidadesAmenaza
        ' Delegated to the vulnerability manager with the study-threat and company ids.
        Return GestorEstudioAmenazaVulnerabilidad.getInstance.ConsultarVulnerabilidadesAmenaza(idEstudioAmenaza, idEmpresa)
    End Function

    Public Function ConsultarAgentesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaAgente Implements ISistemaGestionRiesgosEtapaDos.ConsultarAgentesAmenaza
        ' Delegated to the agent manager with the study-threat and company ids.
        Return GestorEstudioAmenazaAgente.getInstance.ConsultarAgentesAmenaza(idEstudioAmenaza, idEmpresa)
    End Function

    Public Function ConsultarSegmentosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento Implements ISistemaGestionRiesgosEtapaDos.ConsultarSegmentosAmenaza
        ' Segments are handled by the agent manager, keyed by study-threat and agent.
        Return GestorEstudioAmenazaAgente.getInstance.ConsultarSegmentosAmenaza(idEstudioAmenaza, idAgente)
    End Function

    Public Sub GuardarSegmentoAmenaza(ByVal dsEstudioAmenazaSegmento As DsEstudioAmenazaSegmento) Implements ISistemaGestionRiesgosEtapaDos.GuardarSegmentoAmenaza
        ' Saving segments is delegated whole to the agent manager.
        GestorEstudioAmenazaAgente.getInstance.GuardarSegmentoAmenaza(dsEstudioAmenazaSegmento)
    End Sub

    Public Function ConsultarActivosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaActivo Implements ISistemaGestionRiesgosEtapaDos.ConsultarActivosAmenaza
        ' Delegated to the asset manager with the study-threat and company ids.
        Return GestorEstudioAmenazaActivo.getInstance.ConsultarActivosAmenaza(idEstudioAmenaza, idEmpresa)
    End Function

    Public Function ConsultarAreasAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarAreasAmenaza
        ' Areas of a threat are filtered by study-threat and study.
        Return GestorEstudioAmenazaArea.getInstance.ConsultarAreasAmenaza(idEstudioAmenaza, idEstudio)
    End Function

    Public Function ConsultarEscenariosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarEscenariosAmenaza
        ' Scenarios of a threat are filtered by study-threat and study.
        Return GestorEstudioAmenazaEscenario.getInstance.ConsultarEscenariosAmenaza(idEstudioAmenaza, idEstudio)
    End Function

    Public Function ConsultarIncidentesAmenaza(ByVal idEstudioAmenaza As Integer) As DsIncidenteSeguridad Implements ISistemaGestionRiesgosEtapaDos.ConsultarIncidentesAmenaza
        ' The incident manager method called is ConsultarIncidenteSeguridadPoridEstudioAmenaza.
        Return GestorIncidenteSeguridad.getInstance.ConsultarIncidenteSeguridadPoridEstudioAmenaza(idEstudioAmenaza)
    End Function

    Public Function ConsultarTiposRiesgo(ByVal idEmpresa As Integer) As DsTipoRiesgo Implements ISistemaGestionRiesgosEtapaDos.ConsultarTiposRiesgo
        ' Risk types are read per company directly through the DAO, with no transaction.
        Dim dao As IDaoTipoRiesgo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoRiesgo), IDaoTipoRiesgo)
        Return dao.ConsultarTipoRiesgoPoridEmpresa(idEmpresa)
    End Function

    Public Sub GuardarDocumentacionAmenaza(ByVal estudioAmenaza As DsEstudioAmenaza, ByVal dsEstudioAmenazaVulnerabilidad As DsEstudioAmenazaVulnerabilidad, _
                                          ByVal dsEstudioAmenazaAgente As DsEstudioAmenazaAgente, ByVal dsEstudioAmenazaActivo As DsEstudioAmenazaActivo, _
                                          ByVal dsEstudioAmenazaArea As DsEstudioAmenazaArea, ByVal dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario, ByVal TablaEvaluar As String) Implements ISistemaGestionRiesgosEtapaDos.GuardarDocumentacionAmenaza
        ' All six datasets and TablaEvaluar are forwarded unchanged to GuardarEstudioAmenaza. Any
        ' transaction spanning them is opened by the manager.
        GestorEstudioAmenaza.getInstance.GuardarEstudioAmenaza(estudioAmenaza, dsEstudioAmenazaVulnerabilidad, dsEstudioAmenazaAgente, dsEstudioAmenazaActivo, dsEstudioAmenazaArea, dsEstudioAmenazaEscenario, TablaEvaluar)
    End Sub

    Public Sub EliminarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer) Implements ISistemaGestionRiesgosEtapaDos.EliminarIncidenteSeguridad
        ' Deletion is delegated to the incident manager with the incident id.
        GestorIncidenteSeguridad.getInstance.EliminarIncidenteSeguridad(idIncidenteSeguridad)
    End Sub

    Public Function CargarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer) As DsIncidenteSeguridad Implements ISistemaGestionRiesgosEtapaDos.CargarIncidenteSeguridad
        ' Loads one incident through the incident manager.
        Return GestorIncidenteSeguridad.getInstance.CargarIncidenteSeguridad(idIncidenteSeguridad)
    End Function

    Public Sub GuardarIncidenteSeguridad(ByVal incidenteSeguridad As DsIncidenteSeguridad) Implements ISistemaGestionRiesgosEtapaDos.GuardarIncidenteSeguridad
        ' Saving is delegated whole to the incident manager.
        GestorIncidenteSeguridad.getInstance.GuardarIncidenteSeguridad(incidenteSeguridad)
    End Sub

    ''' <summary>
    ''' Guarda las alternativas de tratamiento marcadas para la amenaza y borra las desmarcadas.
    ''' </summary>
    Public Sub GuardarAlternativaTratamientoAmenaza(ByVal dsAlternativaPorAmenaza As DsEstudioAmenazaAlternativa) Implements ISistemaGestionRiesgosEtapaDos.GuardarAlternativaTratamientoAmenaza
        ' One DAO and one db serve the whole dataset. Inserts and deletes for all alternatives
        ' commit or roll back together.
        Dim dao As IDaoEstudioAmenazaAlternativa = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAlternativa), IDaoEstudioAmenazaAlternativa)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            For Each fila As DsEstudioAmenazaAlternativa.TblEstudioAmenazaAlternativaRow In dsAlternativaPorAmenaza.TblEstudioAmenazaAlternativa
                ' The seleccion flag decides each row's fate. A marked alternative must exist
                ' afterwards, and an unmarked one must not.
                If fila.seleccion Then
                    ' The existence check runs on the transaction's db, so an alternative already
                    ' stored, or inserted by an earlier row of this batch, is not inserted a
                    ' second time.
                    If dao.ContarAlternativaEnEstudioAmenaza(fila.idEstudioAmenaza, fila.idAlternativa, db) = 0 Then
                        dao.InsertarEstudioAmenazaAlternativa(fila, db)
                    End If
                Else
                    ' The delete runs for every unmarked row, whether or not a stored alternative
                    ' exists. The DAO receives only the study-threat and alternative ids.
                    dao.EliminarEstudioAmenazaAlternativa(fila.idEstudioAmenaza, fila.idAlternativa, db)
                End If
            Next
            ' Committed only after every row has been handled.
            db.CommitTran()
        Catch ex As Exception
            ' Any failure undoes all inserts and deletes of the call and rethrows. Finally closes
            ' the connection.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarAlternativasTratamientoPorAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaAlternativa Implements ISistemaGestionRiesgosEtapaDos.ConsultarAlternativasTratamientoPorAmenaza
        ' Read directly through the alternatives DAO for one study-threat.
        Dim dao As IDaoEstudioAmenazaAlternativa = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAlternativa), IDaoEstudioAmenazaAlternativa)
        Return dao.ConsultarAlternativasTratamientoPorAmenaza(idEstudioAmenaza)
    End Function
#End Region

#Region "Buscador de amenazas"
    Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsEstudioAmenazaVulnerabilidad Implements ISistemaGestionRiesgosEtapaDos.ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion
        ' Search by vulnerability description, delegated to the vulnerability manager. The text is
        ' forwarded unchanged.
        Return GestorEstudioAmenazaVulnerabilidad.getInstance.ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descripcionVulnerabilidad)
    End Function

    Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idVulnerabilidad As Integer) As DsEstudioAmenazaVulnerabilidad Implements ISistemaGestionRiesgosEtapaDos.ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad
        ' Search by vulnerability id through the same manager.
        Return GestorEstudioAmenazaVulnerabilidad.getInstance.ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(idEstudioAmenaza, idEmpresa, idVulnerabilidad)
    End Function

    Public Function ConsultarAgentesAmenazaParaBusquedaPorIdAgente(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaAgente Implements ISistemaGestionRiesgosEtapaDos.ConsultarAgentesAmenazaParaBusquedaPorIdAgente
        ' Search by agent id, delegated to the agent manager.
        Return GestorEstudioAmenazaAgente.getInstance.ConsultarAgentesAmenazaParaBusquedaPorIdAgente(idEstudioAmenaza, idEmpresa, idAgente)
    End Function

    Public Function ConsultarAgentesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descricpionAgente As String) As DsEstudioAmenazaAgente Implements ISistemaGestionRiesgosEtapaDos.ConsultarAgentesAmenazaParaBusquedaPorDescripcion
        ' Search by agent description. The parameter is forwarded as received.
        Return GestorEstudioAmenazaAgente.getInstance.ConsultarAgentesAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descricpionAgente)
    End Function

    Public Function ConsultarActivoAmenazaParaBusquedaPorIdActivo(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idActivo As Integer) As DsEstudioAmenazaActivo Implements ISistemaGestionRiesgosEtapaDos.ConsultarActivoAmenazaParaBusquedaPorIdActivo
        ' Search by asset id, delegated to the asset manager.
        Return GestorEstudioAmenazaActivo.getInstance.ConsultarActivoAmenazaParaBusquedaPorIdActivo(idEstudioAmenaza, idEmpresa, idActivo)
    End Function

    Public Function ConsultarActivosAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsEstudioAmenazaActivo Implements ISistemaGestionRiesgosEtapaDos.ConsultarActivosAmenazaParaBusquedaPorDescripcion
        ' Search by asset description through the asset manager.
        Return GestorEstudioAmenazaActivo.getInstance.ConsultarActivosAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descripcionActivo)
    End Function
#End Region

#Region "Perfil de riesgo inherente por categoría"
    ''' <summary>
    ''' Riesgo inherente de cada categoría crítica, con su significado según la empresa.
    ''' </summary>
    Public Function ConsultarRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarRiesgoInherentePorCategoriaRiesgo
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' The DAO returns one row per category together with its inherent-risk value.
        Dim categorias As DsRiesgoAmenazaEstudio = dao.ConsultarRiesgoInherentePorCategoriaRiesgo(idEstudio)
        ' The company's meanings are loaded once per call and reused for every row, not queried
        ' per category.
        Dim criticidades As DsCriticidad = ConsultarCriticidades(idEstudio)
        For Each fila As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow In categorias.TblRiesgoAmenazaEstudio
            ' Rows with a null RInherente are left untouched and keep whatever significadoRiesgo
            ' the query returned.
            If Not fila.IsRInherenteNull Then
                Dim significado As String = ObtenerSignificado(criticidades, fila.RInherente)
                ' A value with no entry in the company's table returns Nothing. In that case the
                ' row keeps the meaning it came with instead of being blanked.
                If Not IsNothing(significado) Then fila.significadoRiesgo = significado
            End If
        Next
        Return categorias
    End Function

    Public Function ConsultarNivelRiesgoInherentePorCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarNivelRiesgoInherentePorCategoriaRiesgo
        ' Read directly through the link DAO for one study and category.
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        Return dao.ConsultarNivelRiesgoInherentePorCategoriaRiesgo(idEstudio, idCategoriaRiesgo)
    End Function

    Public Function ConsultarDatosCategoriaRiesgo(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarDatosCategoriaRiesgo
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' Category header data, read directly through the link DAO.
        Return dao.ConsultarDatosCategoriaRiesgo(idEstudio, idCategoriaRiesgo)
    End Function

    Public Function ConsultarDistribucionAmenazasEnRangosDePerdida(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarDistribucionAmenazasEnRangosDePerdida
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' Distribution of threats across loss ranges for one category and level, read directly
        ' from the DAO.
        Return dao.ConsultarDistribucionAmenazasEnRangosDePerdida(idEstudio, idCategoriaRiesgo, idNivel)
    End Function

    Public Function CargarIdentificadoresDeEstudioAndCategoriaRiesgo(ByVal idRiesgoAmenazaEstudio As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.CargarIdentificadoresDeEstudioAndCategoriaRiesgo
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' Resolves a category-link id back to its study and category ids through the DAO.
        Return dao.CargarIdentificadoresDeEstudioAndCategoriaRiesgo(idRiesgoAmenazaEstudio)
    End Function

    Public Function CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' Same resolution, starting from a study-category id instead of a link id.
        Return dao.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(idEstudioCategoria)
    End Function

    Public Function ConsultarAmenazasPorRangoPerdidaAndCategoria(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer) As DsRiesgoAmenazaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorRangoPerdidaAndCategoria
        Dim dao As IDaoEstudioRiesgoAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza), IDaoEstudioRiesgoAmenaza)
        ' Threats of one category falling in a given loss range and level, read directly from the
        ' DAO.
        Return dao.ConsultarAmenazasPorRangoPerdidaAndCategoria(idRango, idNivel, idEstudio, idCategoriaRiesgo)
    End Function

    Public Function ConsultarAmenazasPorCategoria(ByVal idEstudioCategoria As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorCategoria
        ' The manager method called is ConsultarAmenazasPorIdEstudioCategoria. The
        ' actualizarEstado flag is forwarded unchanged.
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarAmenazasPorIdEstudioCategoria(idEstudioCategoria, actualizarEstado)
    End Function

    Public Function ConsultarAmenazasDeCategoriaPorCeldaSemaforoRI(ByVal idEstudioCategoria As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeCategoriaPorCeldaSemaforoRI
        ' Filters a category's threats to one probability and impact cell of the traffic-light
        ' grid.
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto(idEstudioCategoria, valorProbabilidad, valorImpacto)
    End Function

    Public Function ObtenerColorSemaforoRiesgoInherente(ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer, ByVal idEmpresa As Integer) As DsCriticidad Implements ISistemaGestionRiesgosEtapaDos.ObtenerColorSemaforoRiesgoInherente
        Dim dao As IDaoCriticidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCriticidad), IDaoCriticidad)
        ' The colour depends on the company's own table, so the company id must accompany the
        ' probability and impact values.
        Return dao.ObtenerColorSemaforoRiesgoInherente(valorProbabilidad, valorImpacto, idEmpresa)
    End Function

    Public Sub ActualizarEstadoPerfilRIPorCategoria(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.ActualizarEstadoPerfilRIPorCategoria
        ' Marks the CategoriaRiesgo step as finished, committed in its own transaction by
        ' FijarEstadoTerminado.
        FijarEstadoTerminado(idEstudio, "CategoriaRiesgo")
    End Sub
#End Region

#Region "Perfil de riesgo inherente por área organizacional"
    Public Function ConsultarRiesgoInherentePorAreaOrganizacional(ByVal idEstudio As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarRiesgoInherentePorAreaOrganizacional
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Same enrichment as the category profile, applied to areas. Null RiesgoInherente values
        ' are skipped, and unmatched values keep the meaning the query returned.
        Dim areas As DsEstudioAmenazaArea = dao.ConsultarRiesgoInherentePorAreaOrganizacional(idEstudio)
        Dim criticidades As DsCriticidad = ConsultarCriticidades(idEstudio)
        For Each fila As DsEstudioAmenazaArea.TblEstudioAmenazaAreaRow In areas.TblEstudioAmenazaArea
            If Not fila.IsRiesgoInherenteNull Then
                Dim significado As String = ObtenerSignificado(criticidades, fila.RiesgoInherente)
                If Not IsNothing(significado) Then fila.significadoRiesgo = significado
            End If
        Next
        Return areas
    End Function

    Public Function ConsultarDatosArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarDatosArea
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Area header data, read directly through the area DAO.
        Return dao.ConsultarDatosArea(idEstudio, idArea)
    End Function

    Public Function ConsultarNivelRiesgoInherentePorArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarNivelRiesgoInherentePorArea
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Risk level of one area, read directly through the area DAO.
        Return dao.ConsultarNivelRiesgoInherentePorArea(idEstudio, idArea)
    End Function

    Public Function CargarIdentificadoresDeEstudioAndAreaOrganizacional(ByVal idEstudioEstudioAmenazaArea As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.CargarIdentificadoresDeEstudioAndAreaOrganizacional
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Resolves a study-threat-area id back to its study and area ids.
        Return dao.CargarIdentificadoresDeEstudioAndAreaOrganizacional(idEstudioEstudioAmenazaArea)
    End Function

    Public Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Distribution of an area's threats across loss ranges for one level.
        Return dao.ConsultarDistribucionAmenazasEnRangosDePerdidaPorArea(idEstudio, idArea, idNivel)
    End Function

    Public Function ConsultarAmenazasPorRangoPerdidaAndArea(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idArea As Integer) As DsEstudioAmenazaArea Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorRangoPerdidaAndArea
        Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
        ' Threats of one area falling in a given loss range and level.
        Return dao.ConsultarAmenazasPorRangoPerdidaAndArea(idRango, idNivel, idEstudio, idArea)
    End Function

    Public Function ConsultarAmenazasPorAreaOrganizacional(ByVal idEstudioArea As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorAreaOrganizacional
        Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
        ' The study id is not passed in, so when the state must change it is read from the
        ' study-area row. That lookup happens only when actualizarEstado is True.
        If actualizarEstado Then
            Dim area As DsEstudioArea = dao.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
            ' The first study-area row supplies the study id, so the area must exist. The state is
            ' committed in its own transaction before the query below, and it stays set even if
            ' that query fails.
            FijarEstadoTerminado(area.TblEstudioArea(0).idEstudio, "ReportesRiesgoInherente")
        End If
        ' The threats are returned whether or not the state was updated.
        Return dao.ConsultarAmenazasPorIdEstudioArea(idEstudioArea)
    End Function

    Public Function ConsultarAmenazasDeAreaPorCeldaSemaforoRI(ByVal idEstudioArea As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeAreaPorCeldaSemaforoRI
        Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
        ' Filters an area's threats to one probability and impact cell.
        Return dao.ConsultarAmenazasPorIdEstudioAreaAndValorProbabilidadAndValorImpacto(idEstudioArea, valorProbabilidad, valorImpacto)
    End Function

    ''' <summary>
    ''' Calling this method changes no state, whatever study id it receives.
    ''' </summary>
    Public Sub ActualizarEstadoPerfilRIPorArea(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.ActualizarEstadoPerfilRIPorArea
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub
#End Region

#Region "Perfil de riesgo inherente por escenario"
    Public Function ConsultarRiesgoInherentePorEscenario(ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarRiesgoInherentePorEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Same enrichment as the category and area profiles, applied to scenarios.
        Dim escenarios As DsEstudioAmenazaEscenario = dao.ConsultarRiesgoInherentePorEscenario(idEstudio)
        Dim criticidades As DsCriticidad = ConsultarCriticidades(idEstudio)
        For Each fila As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In escenarios.TblEstudioAmenazaEscenario
            If Not fila.IsRiesgoInherenteNull Then
                Dim significado As String = ObtenerSignificado(criticidades, fila.RiesgoInherente)
                If Not IsNothing(significado) Then fila.significadoRiesgo = significado
            End If
        Next
        Return escenarios
    End Function

    Public Function ConsultarDatosEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarDatosEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Scenario header data, read directly through the scenario DAO.
        Return dao.ConsultarDatosEscenario(idEstudio, idEscenario)
    End Function

    Public Function ConsultarNivelRiesgoInherentePorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarNivelRiesgoInherentePorEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Risk level of one scenario, read directly through the scenario DAO.
        Return dao.ConsultarNivelRiesgoInherentePorEscenario(idEstudio, idEscenario)
    End Function

    Public Function CargarIdentificadoresDeEstudioAndEscenario(ByVal idEstudioAmenazaEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.CargarIdentificadoresDeEstudioAndEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Resolves a study-threat-scenario id back to its study and scenario ids.
        Return dao.CargarIdentificadoresDeEstudioAndEscenario(idEstudioAmenazaEscenario)
    End Function

    Public Function ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer, ByVal idNivel As Integer) As DsRangoPerdidaEstudio Implements ISistemaGestionRiesgosEtapaDos.ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Distribution of a scenario's threats across loss ranges for one level.
        Return dao.ConsultarDistribucionAmenazasEnRangosDePerdidaPorEscenario(idEstudio, idEscenario, idNivel)
    End Function

    Public Function ConsultarAmenazasPorRangoPerdidaAndEscenario(ByVal idRango As Integer, ByVal idNivel As Integer, ByVal idEstudio As Integer, ByVal idEscenario As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorRangoPerdidaAndEscenario
        Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
        ' Threats of one scenario falling in a given loss range and level.
        Return dao.ConsultarAmenazasPorRangoPerdidaAndEscenario(idRango, idNivel, idEstudio, idEscenario)
    End Function

    Public Function ConsultarAmenazasPorEscenario(ByVal idEstudioEscenario As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorEscenario
        Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
        ' As with areas, the study id is read from the study-scenario row only when the state must
        ' be updated.
        If actualizarEstado Then
            Dim escenario As DsEstudioEscenario = dao.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
            ' Marks the same ReportesRiesgoInherente step as the area query. Either report can
            ' therefore finish that step, and it is committed before the threats are read.
            FijarEstadoTerminado(escenario.TblEstudioEscenario(0).idEstudio, "ReportesRiesgoInherente")
        End If
        Return dao.ConsultarAmenazasPorIdEstudioEscenario(idEstudioEscenario)
    End Function

    Public Function ConsultarAmenazasDeEscenarioPorCeldaSemaforoRI(ByVal idEstudioEscenario As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeEscenarioPorCeldaSemaforoRI
        Dim dao As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
        ' Filters a scenario's threats to one probability and impact cell.
        Return dao.ConsultarAmenazasPorIdEstudioEscenarioAndValorProbabilidadAndValorImpacto(idEstudioEscenario, valorProbabilidad, valorImpacto)
    End Function

    ''' <summary>
    ''' Calling this method changes no state.
    ''' </summary>
    Public Sub ActualizarEstadoPerfilRIPorEscenario(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.ActualizarEstadoPerfilRIPorEscenario
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub
#End Region

#Region "Perfil de riesgo inherente por agente generador y segmento"
    Public Function ConsultarRiesgoInherentePorAgenteGenerador(ByVal idEstudio As Integer) As DsEstudioAmenazaAgente Implements ISistemaGestionRiesgosEtapaDos.ConsultarRiesgoInherentePorAgenteGenerador
        ' Delegated to the agent manager singleton with the study id.
        Return GestorEstudioAgente.getInstance.ConsultarRiesgoInherentePorAgenteGenerador(idEstudio)
    End Function

    Public Function ConsultarAmenazasPorAgenteGenerador(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorAgenteGenerador
        ' Delegated to the study-threat manager, filtered by study and agent.
        Return GestorEstudioAmenaza.getInstance.ConsultarAmenazasPorAgenteGenerador(idEstudio, idAgente)
    End Function

    Public Function ConsultarAmenazasDeAgentePorCeldaSemaforoRI(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeAgentePorCeldaSemaforoRI
        ' Filters an agent's threats to one probability and impact cell through the agent manager.
        Return GestorEstudioAgente.getInstance.ConsultarAmenazasPoridAgenteAndValorProbabilidadAndValorImpacto(idEstudio, idAgente, valorProbabilidad, valorImpacto)
    End Function

    Public Sub ActualizarEstadoPerfilRiesgoInherentePorAgente(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.ActualizarEstadoPerfilRiesgoInherentePorAgente
        ' The agent-profile state change is handled by the agent manager, not by
        ' FijarEstadoTerminado.
        GestorEstudioAgente.getInstance.ActualizarEstadoPerfilRiesgoInherentePorAgente(idEstudio)
    End Sub

    Public Function ConsultarRiesgoInherentePorSegmentos(ByVal idEstudio As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento Implements ISistemaGestionRiesgosEtapaDos.ConsultarRiesgoInherentePorSegmentos
        ' Segment profile of one agent, through the segment manager.
        Return GestorEstudioAgenteSegmento.getInstance.ConsultarRiesgoInherentePorSegmentos(idEstudio, idAgente)
    End Function

    Public Function ConsultarAmenazasPorAgenteGeneradorAndSegmento(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasPorAgenteGeneradorAndSegmento
        ' Threats of one agent and segment, through the study-threat manager.
        Return GestorEstudioAmenaza.getInstance.ConsultarAmenazasPorAgenteGeneradorAndSegmento(idEstudio, idAgente, idSegmento)
    End Function

    Public Function ConsultarAmenazasDeSegmentoPorCeldaSemaforoRI(ByVal idEstudio As Integer, ByVal idAgente As Integer, ByVal idSegmento As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza Implements ISistemaGestionRiesgosEtapaDos.ConsultarAmenazasDeSegmentoPorCeldaSemaforoRI
        ' Filters a segment's threats to one probability and impact cell through the segment
        ' manager.
        Return GestorEstudioAgenteSegmento.getInstance.ConsultarAmenazasPoridSegmentoAndidAgenteAndValorProbabilidadAndValorImpacto(idEstudio, idAgente, idSegmento, valorProbabilidad, valorImpacto)
    End Function

    ''' <summary>
    ''' Agente generador al que pertenece el segmento.
    ''' </summary>
    Public Function CargarIdentificadorAgente(ByVal idSegmento As Integer) As DsEstudioAmenazaAgente Implements ISistemaGestionRiesgosEtapaDos.CargarIdentificadorAgente
        Dim daoSegmento As IDaoSegmento = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        ' The segment is read directly through its DAO. No match yields an empty dataset and an
        ' empty result.
        Dim segmento As DsSegmento = daoSegmento.ConsultarSegmentoPoridSegmento(idSegmento)
        Dim agente As New DsEstudioAmenazaAgente
        For Each fila As DsSegmento.TblSegmentoRow In segmento.TblSegmento
            ' Each new row gets only idAgente. Every other column keeps its default, so callers
            ' should read no other field.
            Dim filaAgente As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow = agente.TblEstudioAmenazaAgente.NewTblEstudioAmenazaAgenteRow()
            filaAgente.idAgente = fila.idAgente
            ' One agent row is added per segment row returned, so several matches give several
            ' agent rows.
            agente.TblEstudioAmenazaAgente.AddTblEstudioAmenazaAgenteRow(filaAgente)
        Next
        Return agente
    End Function

    Public Sub ActualizarEstadoPerfilRiesgoInherentePorSegmento(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaDos.ActualizarEstadoPerfilRiesgoInherentePorSegmento
        ' The segment-profile state change is handled by the segment manager.
        GestorEstudioAgenteSegmento.getInstance.ActualizarEstadoPerfilRiesgoInherentePorSegmento(idEstudio)
    End Sub
#End Region

    ''' <summary>
    ''' Colores y significados del riesgo inherente de la empresa del estudio.
    ''' </summary>
    Private Function ConsultarCriticidades(ByVal idEstudio As Integer) As DsCriticidad
        Dim daoEmpresa As IDaoEmpresa = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa), IDaoEmpresa)
        Dim daoCriticidad As IDaoCriticidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCriticidad), IDaoCriticidad)
        ' The company is found through ObtenerNombreMetodoPorIdEstudio. Only idEmpresa from its
        ' first row is used, so a study without a company row throws here.
        Dim empresa As DsEmpresa = daoEmpresa.ObtenerNombreMetodoPorIdEstudio(idEstudio)
        ' Returns the whole colour and meaning table of that company. ObtenerSignificado later
        ' scans it per row.
        Return daoCriticidad.ObtenerColorAndSignificadoRiesgoInherente(empresa.TblEmpresa(0).idEmpresa)
    End Function

    ''' <summary>
    ''' Significado del valor de riesgo inherente en la empresa, o Nothing si no lo tiene; así la
    ''' fila conserva el que trae la consulta.
    ''' </summary>
    Private Function ObtenerSignificado(ByVal criticidades As DsCriticidad, ByVal valorRiesgo As Integer) As String
        ' Starting from Nothing lets the caller tell "no entry for this value" apart from a real
        ' meaning.
        Dim significado As String = Nothing
        For Each fila As DsCriticidad.TblCriticidadRow In criticidades.TblCriticidad
            ' There is no early exit from the loop, so with several rows holding the same value
            ' the last one wins. If rows for value 6 read A then B, the result is B.
            If fila.valorRiesgoInherente = valorRiesgo Then
                significado = fila.significadoRiesgoInherente
            End If
        Next
        ' An empty criticality table always yields Nothing.
        Return significado
    End Function

    ''' <summary>
    ''' Marca terminado un paso de la metodología para el estudio, en su propia transacción.
    ''' </summary>
    Private Sub FijarEstadoTerminado(ByVal idEstudio As Integer, ByVal nombreEstado As String)
        ' Each call gets its own db and transaction, independent of any caller's. The state change
        ' is committed immediately, even when the surrounding query later fails.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The state machine is always MetodologiaSistemaGestionDeRiesgos. The nombreEstado
            ' values used in this class are CategoriaRiesgo and ReportesRiesgoInherente, each set
            ' to EstadoPosible.Terminado.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", nombreEstado, EstadoPosible.Terminado, db)
            db.CommitTran()
        Catch ex As Exception
            ' A failed state update is rolled back and rethrown. The caller's query then does not
            ' run, and the connection is closed in Finally.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

End Class
