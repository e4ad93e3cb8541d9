Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocioImpl.GestorSGR
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.Modelo

''' <summary>
''' Etapa tres del sistema de gestión de riesgos: relaciones entre escenarios, áreas, categorías,
''' objetivos de control y amenazas del estudio.
''' </summary>
Public Class SistemaGestionRiesgosEtapaTres
    Implements ISistemaGestionRiesgosEtapaTres

#Region "DEFINICION ROLES"
    ''' <summary>
    ''' Read-only pass-through with no transaction: the DAO is resolved through
    ''' LocalizadorAccesoDatos and the dataset it returns goes back unchanged, filtered by both the
    ''' study scenario id and the study area id.
    ''' </summary>
    Public Function ConsultarAmenazasEnEscenarioAndDependencia(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea Implements ISistemaGestionRiesgosEtapaTres.ConsultarAmenazasEnEscenarioAndDependencia
        Dim dao As IDaoEscenarioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        Return dao.ConsultarAmenazasEnEscenarioAndDependencia(idEstudioEscenario, idEstudioArea)
    End Function

    ''' <summary>
    ''' Same pattern as the area query above, but keyed by study scenario and study category. The
    ''' DAO's dataset is returned untouched, and no IDataBase is opened here.
    ''' </summary>
    Public Function ConsultarAmenazasEnEscenarioAndCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarAmenazasEnEscenarioAndCategoria
        Dim dao As IDaoEscenarioCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioCategoria), IDaoEscenarioCategoria)
        Return dao.ConsultarAmenazasEnEscenarioAndCategoria(idEstudioEscenario, idEstudioCategoria)
    End Function

    ''' <summary>
    ''' Third query of the threat matrices, keyed by study area and study category. The result comes
    ''' straight from IDaoAreaCategoria, with no further processing in this layer.
    ''' </summary>
    Public Function ConsultarAmenazasEnAreaAndCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As DsAreaCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarAmenazasEnAreaAndCategoria
        Dim dao As IDaoAreaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaCategoria), IDaoAreaCategoria)
        Return dao.ConsultarAmenazasEnAreaAndCategoria(idEstudioArea, idEstudioCategoria)
    End Function
#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y OBJETIVOS"
    ''' <summary>
    ''' Objetivos de control del escenario que aún no están relacionados con él en el estudio.
    ''' </summary>
    Public Function ConsultarRelacionEscenarioObjetivoYNoEstudio(ByVal idEscenario As Integer, ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivo Implements ISistemaGestionRiesgosEtapaTres.ConsultarRelacionEscenarioObjetivoYNoEstudio
        ' idEscenario and idEstudioEscenario are handed to the DAO unchanged. This layer applies
        ' no filtering of its own, so the "not yet related" filter is entirely whatever the DAO
        ' query does.
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        Return dao.ConsultarRelacionEscenarioObjetivoYNoEstudio(idEscenario, idEstudioEscenario)
    End Function

    ''' <summary>
    ''' Delegates to the GestorEstudioEscenario singleton rather than to a DAO, so any logic that
    ''' manager applies to the scenario lookup is shared with other callers of the same manager.
    ''' </summary>
    Public Function ConsultarEstudioEscenarioPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario
        Return GestorEstudioEscenario.getInstance.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
    End Function

    ''' <summary>
    ''' Returns the objectives already saved for one study scenario.
    ''' ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos also calls this method,
    ''' once per scenario, to set its seleccionado flag.
    ''' </summary>
    Public Function ConsultarObjetivosPorIdEstudioEscenario(ByVal idEstudioEscenario As Integer) As DsEscenarioObjetivoEstudio Implements ISistemaGestionRiesgosEtapaTres.ConsultarObjetivosPorIdEstudioEscenario
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        Return dao.ConsultarObjetivosPorIdEstudioEscenario(idEstudioEscenario)
    End Function

    ''' <summary>
    ''' Inserta en una transacción los objetivos que aún no tienen id en el estudio.
    ''' </summary>
    Public Sub GuardarRelacionEscenarioObjetivoEnEstudio(ByVal dsEscenarioObjetivoEstudio As DsEscenarioObjetivoEstudio) Implements ISistemaGestionRiesgosEtapaTres.GuardarRelacionEscenarioObjetivoEnEstudio
        ' The DAO and the IDataBase are resolved separately. Every DAO write below receives db,
        ' which is what ties the inserts to the single transaction opened here.
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        ' This connection is local to the call. It is opened into a transaction, committed or
        ' rolled back, and always closed in Finally, so nothing is left open between calls.
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' The transaction must start before the loop so that all inserts for the dataset
            ' either commit together or are undone together.
            db.BeginTran()
            ' Every row in the table is visited, but only rows that are still new reach the DAO.
            ' An empty table commits an empty transaction and changes nothing.
            For Each fila As DsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudioRow In dsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudio
                ' A row counts as new when its id is DBNull or 0. IsidEscenarioObjetivoEstudioNull
                ' is tested first because OrElse short-circuits, and reading a null typed column
                ' would throw. For example, ids DBNull, 0 and 15 lead to two inserts, and the row
                ' with 15 is left alone, not updated.
                If fila.IsidEscenarioObjetivoEstudioNull OrElse fila.idEscenarioObjetivoEstudio = 0 Then
                    ' The id returned by the insert is written back into the caller's row. This
                    ' way the dataset passed in ends up carrying the database ids once the commit
                    ' succeeds.
                    fila.idEscenarioObjetivoEstudio = dao.InsertarEscenarioObjetivoEstudio(fila, db)
                End If
            Next
            ' The commit is reached only after every new row has been inserted without an
            ' exception.
            db.CommitTran()
        Catch ex As Exception
            ' Any exception from the DAO or from the loop undoes all inserts made so far in this
            ' call, and is then rethrown to the caller.
            db.RollbackTran()
            Throw ex
        Finally
            ' Finally runs on success and on failure, so the connection is closed after either
            ' CommitTran or RollbackTran.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Quita los objetivos del escenario en el estudio. Un objetivo que ya está relacionado con
    ''' amenazas no se quita, y nada se borra.
    ''' </summary>
    Public Sub EliminarObjetivosEstudio(ByVal dsEscenarioObjetivoEstudio As DsEscenarioObjetivoEstudio) Implements ISistemaGestionRiesgosEtapaTres.EliminarObjetivosEstudio
        ' Uses the same DAO-plus-IDataBase pattern as the save method. Both the count check and
        ' the delete run on the same db, so they see the same transactional state.
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' Rows are checked and deleted one at a time, in table order. A row later in the table
            ' that fails the check therefore comes after earlier rows have already been deleted
            ' inside the transaction.
            For Each fila As DsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudioRow In dsEscenarioObjetivoEstudio.TblEscenarioObjetivoEstudio
                ' The threat count is taken inside the transaction through db, just before the
                ' delete, so the check and the delete for a row act on the same state. For
                ' example, an objective with 2 related threats stops the loop, while one with 0 is
                ' deleted.
                If dao.ContarAmenazasPorIdEscenarioObjetivoEstudio(fila.idEscenarioObjetivoEstudio, db) > 0 Then
                    Dim elError As New ErrorLogicaNegocio()
                    Dim elException As New ExceptionLogicaNegocio()
                    ' The message comes from the resource RelacionEscenarioObjetivoControl, with
                    ' the blocking row's id as the format argument, so the user can tell which
                    ' objective could not be removed.
                    elError.Descripcion = String.Format(My.Resources.DescripcionErrores.RelacionEscenarioObjetivoControl, fila.idEscenarioObjetivoEstudio)
                    elException.agregarError(elError)
                    ' This throw is caught by this method's own Catch below. That Catch rolls back
                    ' the deletions of any earlier rows in the loop and then rethrows the
                    ' ExceptionLogicaNegocio to the caller.
                    Throw elException
                End If
                ' The delete is keyed only by the row's id. The row itself is not removed from the
                ' caller's dataset.
                dao.EliminarEscenarioObjetivoEstudio(fila.idEscenarioObjetivoEstudio, db)
            Next
            ' The commit runs only when every row passed the threat check and was deleted.
            db.CommitTran()
        Catch ex As Exception
            ' Covers both the business exception thrown above and any data-access failure. In
            ' either case, all deletions from this call are undone.
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "SUBFUNCIONALIDAD RELACION OBJETIVOS-AMENAZAS"
    ''' <summary>
    ''' Fetches a single objective-in-study record by its id. It comes straight from the DAO, with
    ''' no transaction.
    ''' </summary>
    Public Function ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEscenarioObjetivoEstudio Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        Return dao.ConsultarEscenarioObjetivoEstudioPorIdEscenarioObjetivoEstudio(idEscenarioObjetivoEstudio)
    End Function

    ''' <summary>
    ''' Amenazas del escenario en el estudio que aún no están relacionadas con el objetivo.
    ''' </summary>
    Public Function ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(ByVal idEstudioEscenario As Integer, ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaEscenario Implements ISistemaGestionRiesgosEtapaTres.ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo
        ' Both ids are passed through unchanged. Which threats count as "not yet related" is
        ' decided entirely by the DAO query.
        Dim dao As IDaoEstudioAmenazaObjetivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaObjetivo), IDaoEstudioAmenazaObjetivo)
        Return dao.ConsultarRelacionAmenazasEscenarioYNoRelacionObjetivo(idEstudioEscenario, idEscenarioObjetivoEstudio)
    End Function

    ''' <summary>
    ''' Returns the threat relations already saved for one objective. The resulting rows are the
    ''' kind EliminarRelacionObjetivoAmenazaEstudio expects as input.
    ''' </summary>
    Public Function ConsultarAmenazasPorIdEscenarioObjetivoEstudio(ByVal idEscenarioObjetivoEstudio As Integer) As DsEstudioAmenazaObjetivo Implements ISistemaGestionRiesgosEtapaTres.ConsultarAmenazasPorIdEscenarioObjetivoEstudio
        Dim dao As IDaoEstudioAmenazaObjetivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaObjetivo), IDaoEstudioAmenazaObjetivo)
        Return dao.ConsultarAmenazasPorIdEscenarioObjetivoEstudio(idEscenarioObjetivoEstudio)
    End Function

    ''' <summary>
    ''' Inserta en una transacción las relaciones objetivo-amenaza que aún no tienen id.
    ''' </summary>
    Public Sub GuardarRelacionObjetivoAmenazaEnEstudio(ByVal dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo) Implements ISistemaGestionRiesgosEtapaTres.GuardarRelacionObjetivoAmenazaEnEstudio
        ' Follows the same insert-new-rows-in-one-transaction pattern as
        ' GuardarRelacionEscenarioObjetivoEnEstudio, but on the objective-threat table.
        Dim dao As IDaoEstudioAmenazaObjetivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaObjetivo), IDaoEstudioAmenazaObjetivo)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' Every row is visited. An empty table commits without changes.
            For Each fila As DsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivoRow In dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo
                ' The null check comes first because of short-circuiting with OrElse. Rows with a
                ' non-zero id are treated as already stored and are skipped, not updated.
                If fila.IsidEstudioAmenazaObjetivoNull OrElse fila.idEstudioAmenazaObjetivo = 0 Then
                    ' The new id from the DAO is stored back into the row, so the caller's dataset
                    ' reflects the inserted records.
                    fila.idEstudioAmenazaObjetivo = dao.InsertarEstudioAmenazaObjetivo(fila, db)
                End If
            Next
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike EliminarObjetivosEstudio, there is no dependency check here. Every row's relation is
    ''' deleted inside one transaction, and a failure on any row rolls back the whole batch.
    ''' </summary>
    Public Sub EliminarRelacionObjetivoAmenazaEstudio(ByVal dsEstudioAmenazaObjetivo As DsEstudioAmenazaObjetivo) Implements ISistemaGestionRiesgosEtapaTres.EliminarRelacionObjetivoAmenazaEstudio
        Dim dao As IDaoEstudioAmenazaObjetivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaObjetivo), IDaoEstudioAmenazaObjetivo)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The delete uses only idEstudioAmenazaObjetivo. The rows are expected to carry ids
            ' from the database, such as those returned by
            ' ConsultarAmenazasPorIdEscenarioObjetivoEstudio.
            For Each fila As DsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivoRow In dsEstudioAmenazaObjetivo.TblEstudioAmenazaObjetivo
                dao.EliminarEstudioAmenazaObjetivo(fila.idEstudioAmenazaObjetivo, db)
            Next
            ' The commit is reached only after every listed relation has been deleted.
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Número de amenazas del escenario en el estudio que no están relacionadas con ningún
    ''' objetivo.
    ''' </summary>
    Public Function ConsultarAmenazasNoRelacionadasConObjetivo(ByVal idEstudioEscenario As Integer) As Integer Implements ISistemaGestionRiesgosEtapaTres.ConsultarAmenazasNoRelacionadasConObjetivo
        ' Two DAOs are needed because the count query wants the study id, and that id is first
        ' looked up from the study scenario.
        Dim daoEscenario As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
        Dim dao As IDaoEscenarioObjetivoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivoEstudio), IDaoEscenarioObjetivoEstudio)
        ' If no scenario row exists for this id, indexing row 0 on the next line throws. No
        ' default count is returned.
        Dim escenario As DsEstudioEscenario = daoEscenario.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        ' The DAO receives the study id from the scenario's first row and the scenario id as a
        ' string, so 7 is passed as "7". The result is the row count of the first table returned.
        ' For example, a query yielding 4 rows gives 4.
        Return dao.AmenazaSinControlObjetivo(escenario.TblEstudioEscenario(0).idEstudio, CStr(idEstudioEscenario)).Tables(0).Rows.Count
    End Function
#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y DEPENDENCIAS"
    ''' <summary>
    ''' Delegates to the GestorEstudioArea singleton instead of calling a DAO directly.
    ''' </summary>
    Public Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea Implements ISistemaGestionRiesgosEtapaTres.ConsultarEstudioAreaPorIdEstudioArea
        Return GestorEstudioArea.getInstance.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
    End Function

    ''' <summary>
    ''' Looks up the relation for one scenario-area pair. The returned dataset is what
    ''' GuardarEscenarioArea, GuardarOcurrenciaEscenarioArea and EliminarEscenarioArea work from.
    ''' </summary>
    Public Function ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(ByVal idEstudioEscenario As Integer, ByVal idEstudioArea As Integer) As DsEscenarioArea Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea
        Dim dao As IDaoEscenarioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        Return dao.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(idEstudioEscenario, idEstudioArea)
    End Function

    ''' <summary>
    ''' Inserta la relación de la primera fila, o la actualiza si ya tiene id.
    ''' </summary>
    Public Sub GuardarEscenarioArea(ByVal escenarioArea As DsEscenarioArea) Implements ISistemaGestionRiesgosEtapaTres.GuardarEscenarioArea
        ' Uses a DAO-plus-transaction pattern like the other writes here, but the DAO decides what
        ' to do with the dataset.
        Dim dao As IDaoEscenarioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The whole dataset and the open db are passed, so the DAO's insert or update becomes
            ' part of this transaction and is committed or rolled back with it.
            dao.GuardarEscenarioArea(escenarioArea, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Actualiza la ocurrencia de la relación existente de la primera fila.
    ''' </summary>
    Public Sub GuardarOcurrenciaEscenarioArea(ByVal escenarioArea As DsEscenarioArea) Implements ISistemaGestionRiesgosEtapaTres.GuardarOcurrenciaEscenarioArea
        ' Shares the transactional pattern of GuardarEscenarioArea, but calls the DAO's update
        ' path only.
        Dim dao As IDaoEscenarioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The DAO's update runs inside the open transaction, which is committed only if it
            ' returns normally.
            dao.ActualizarEscenarioArea(escenarioArea, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one study category by its id through IDaoCategoriaRiesgoEstudio, outside any
    ''' transaction.
    ''' </summary>
    Public Function ConsultarEstudioCategoriaPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarEstudioCategoriaPorIdEstudioCategoria
        Dim dao As IDaoCategoriaRiesgoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio), IDaoCategoriaRiesgoEstudio)
        Return dao.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)
    End Function

    ''' <summary>
    ''' Returns the relation for one area-category pair. Its dataset type, DsAreaCategoria, is the
    ''' one taken by the area-category save and occurrence methods.
    ''' </summary>
    Public Function ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(ByVal idEstudioArea As Integer, ByVal idEstudioCategoria As Integer) As DsAreaCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria
        Dim dao As IDaoAreaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaCategoria), IDaoAreaCategoria)
        Return dao.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(idEstudioArea, idEstudioCategoria)
    End Function

    ''' <summary>
    ''' Opens its own transaction around a single DAO update and closes the connection in every
    ''' case.
    ''' </summary>
    Public Sub GuardarOcurrenciaAreaCategoria(ByVal areaCategoria As DsAreaCategoria) Implements ISistemaGestionRiesgosEtapaTres.GuardarOcurrenciaAreaCategoria
        Dim dao As IDaoAreaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaCategoria), IDaoAreaCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' Only the update path of IDaoAreaCategoria is used, unlike GuardarAreaCategoria.
            dao.ActualizarAreaCategoria(areaCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE ESCENARIOS Y CATEGORIAS"
    ''' <summary>
    ''' Looks up the relation for one scenario-category pair. The lookup goes straight to the DAO,
    ''' with no transaction.
    ''' </summary>
    Public Function ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(ByVal idEstudioEscenario As Integer, ByVal idEstudioCategoria As Integer) As DsEscenarioCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria
        Dim dao As IDaoEscenarioCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioCategoria), IDaoEscenarioCategoria)
        Return dao.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(idEstudioEscenario, idEstudioCategoria)
    End Function

    ''' <summary>
    ''' Updates the scenario-category relation in a transaction of its own, with the usual
    ''' rollback-and-rethrow on failure.
    ''' </summary>
    Public Sub GuardarOcurrenciaEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria) Implements ISistemaGestionRiesgosEtapaTres.GuardarOcurrenciaEscenarioCategoria
        Dim dao As IDaoEscenarioCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioCategoria), IDaoEscenarioCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The DAO update joins the transaction through db.
            dao.ActualizarEscenarioCategoria(escenarioCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The save counterpart of GuardarOcurrenciaEscenarioCategoria. It hands the whole dataset to
    ''' the DAO's save method inside one transaction.
    ''' </summary>
    Public Sub GuardarEscenarioCategoria(ByVal escenarioCategoria As DsEscenarioCategoria) Implements ISistemaGestionRiesgosEtapaTres.GuardarEscenarioCategoria
        Dim dao As IDaoEscenarioCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioCategoria), IDaoEscenarioCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The DAO receives db, so its work commits or rolls back as one unit with this call.
            dao.GuardarEscenarioCategoria(escenarioCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "SUBFUNCIONALIDAD RELACION ENTRE AREAS Y CATEGORIAS"
    ''' <summary>
    ''' Wraps a single IDaoAreaCategoria call in a transaction and closes the connection in Finally.
    ''' </summary>
    Public Sub GuardarAreaCategoria(ByVal areaCategoria As DsAreaCategoria) Implements ISistemaGestionRiesgosEtapaTres.GuardarAreaCategoria
        Dim dao As IDaoAreaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaCategoria), IDaoAreaCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            ' The method is called on IDaoAreaCategoria with the DsAreaCategoria dataset. Whatever
            ' that DAO method writes commits or rolls back with this call.
            dao.GuardarEscenarioArea(areaCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "Menú Relacionar Escenarios"
    ''' <summary>
    ''' idEstudio is not used here. The call returns at once, with no database access and no state
    ''' change.
    ''' </summary>
    Public Sub ManejarEstadosMatrizEscenariosAreas(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosMatrizEscenariosAreas
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub

    Public Sub ManejarEstadosMatrizEscenariosCategorias(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosMatrizEscenariosCategorias
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub

    Public Sub ManejarEstadosMatrizAreasCategorias(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosMatrizAreasCategorias
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub
#End Region

#Region "Menú Ver Matriz Amenazas de Escenarios Relacionados con "
    ''' <summary>
    ''' Like the other ManejarEstados methods, this one takes idEstudio but does not read it, and it
    ''' returns without side effects.
    ''' </summary>
    Public Sub ManejarEstadosVerMatrizAmenazasEscenariosAreas(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosVerMatrizAmenazasEscenariosAreas
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub

    Public Sub ManejarEstadosVerMatrizAmenazasEscenariosCategorias(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosVerMatrizAmenazasEscenariosCategorias
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub

    Public Sub ManejarEstadosVerMatrizAmenazasAreasCategorias(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.ManejarEstadosVerMatrizAmenazasAreasCategorias
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub
#End Region

#Region "Manejo de Estados Etapa Tres"
    ''' <summary>
    ''' Neither state method in this region reads idEstudio or opens a connection, so calling them
    ''' changes no study state.
    ''' </summary>
    Public Sub FijarEstadoEnEstudioEnEstablecerRelacionEscenariosObjetivos(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.FijarEstadoEnEstudioEnEstablecerRelacionEscenariosObjetivos
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub

    Public Sub FijarEstadoTerminadoEnEstablecerRelacionEscenariosObjetivos(ByVal idEstudio As Integer) Implements ISistemaGestionRiesgosEtapaTres.FijarEstadoTerminadoEnEstablecerRelacionEscenariosObjetivos
        ' La máquina MetodologiaSistemaGestionDeRiesgos no tiene un paso para esto.
    End Sub
#End Region

    ''' <summary>
    ''' Escenarios del estudio para relacionar objetivos con amenazas.
    ''' </summary>
    Public Function ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas(ByVal idEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas
        ' Starts from the same list that
        ' ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante returns, and then adds a
        ' display label to each row.
        Dim escenarios As DsEstudioEscenario = GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        For Each fila As DsEstudioEscenario.TblEstudioEscenarioRow In escenarios.TblEstudioEscenario
            ' The label is built only in the returned dataset, by concatenating the scenario id
            ' with its description. For example, id 12 with description Incendio gives "12 -
            ' Incendio". Nothing is written back to the database.
            fila.estado_descripcionEscenario = fila.idEscenario & " - " & fila.descripcionEscenario
        Next
        ' The parameter actualizarEstado is not read, so the result is the same whether it is True
        ' or False.
        Return escenarios
    End Function

#Region "Eliminar relaciones"
    ''' <summary>
    ''' Deletes one scenario-area relation by its id, in a transaction of its own, and closes the
    ''' connection in every case.
    ''' </summary>
    Public Sub EliminarEscenarioArea(ByVal idEscenarioArea As Integer) Implements ISistemaGestionRiesgosEtapaTres.EliminarEscenarioArea
        Dim dao As IDaoEscenarioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioArea), IDaoEscenarioArea)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            dao.EliminarEscenarioArea(idEscenarioArea, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same single-delete transaction pattern, applied to scenario-category relations.
    ''' </summary>
    Public Sub EliminarEscenarioCategoria(ByVal idEscenarioCategoria As Integer) Implements ISistemaGestionRiesgosEtapaTres.EliminarEscenarioCategoria
        Dim dao As IDaoEscenarioCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioCategoria), IDaoEscenarioCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            dao.EliminarEscenarioCategoria(idEscenarioCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same single-delete transaction pattern, applied to area-category relations. A DAO failure is
    ''' rolled back and rethrown.
    ''' </summary>
    Public Sub EliminarAreaCategoria(ByVal idAreaCategoria As Integer) Implements ISistemaGestionRiesgosEtapaTres.EliminarAreaCategoria
        Dim dao As IDaoAreaCategoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaCategoria), IDaoAreaCategoria)
        Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            db.BeginTran()
            dao.EliminarAreaCategoria(idAreaCategoria, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Pass-through to GestorEstudioEscenario.
    ''' ConsultarEscenariosPorIdEstudioEnRelacionObjetivosAmenazas builds on this same query.
    ''' </summary>
    Public Function ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante
        Return GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
    End Function

    ''' <summary>
    ''' Todos los escenarios del estudio, tengan o no amenazas.
    ''' </summary>
    Public Function ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(ByVal idEstudio As Integer) As DsEstudioEscenario Implements ISistemaGestionRiesgosEtapaTres.ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos
        ' Uses the unfiltered per-study scenario query rather than the stage-three-onward one used
        ' elsewhere in this class.
        Dim escenarios As DsEstudioEscenario = GestorEstudioEscenario.getInstance.ConsultarEscenariosPorIdEstudio(idEstudio)
        ' seleccionado: el escenario ya tiene objetivos de control en el estudio
        For Each fila As DsEstudioEscenario.TblEstudioEscenarioRow In escenarios.TblEstudioEscenario
            ' Makes one objectives query per scenario, so the number of database reads grows with
            ' the scenario count. For example, a scenario with 3 saved objectives gets True, and
            ' one with 0 gets False.
            fila.seleccionado = ConsultarObjetivosPorIdEstudioEscenario(fila.idEstudioEscenario).TblEscenarioObjetivoEstudio.Count > 0
        Next
        Return escenarios
    End Function

    ''' <summary>
    ''' Pass-through to the GestorEstudioArea singleton, with no extra processing.
    ''' </summary>
    Public Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea Implements ISistemaGestionRiesgosEtapaTres.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante
        Return GestorEstudioArea.getInstance.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
    End Function

    ''' <summary>
    ''' Pass-through to GestorEstudioCategoriaRiesgo. Which categories count as critical is decided
    ''' entirely by that manager.
    ''' </summary>
    Public Function ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioCategoria Implements ISistemaGestionRiesgosEtapaTres.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante
        Return GestorEstudioCategoriaRiesgo.getInstance.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(idEstudio)
    End Function

End Class
