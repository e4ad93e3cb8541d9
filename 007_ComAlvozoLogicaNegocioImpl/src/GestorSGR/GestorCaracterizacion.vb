Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Caracterización del proceso o de la aplicación que examina un estudio, y su ficha técnica.
    ''' </summary>
    Public Class GestorCaracterizacion
        ''' <summary>
        ''' Lazily created shared instance; the class keeps no other fields, so each method works
        ''' only from its arguments and the data access services it looks up.
        ''' </summary>
        Private Shared instance As GestorCaracterizacion = Nothing

        Private Sub New()

        End Sub

        ''' <summary>
        ''' Creates the instance on the first call and returns that same one afterwards.
        ''' </summary>
        Public Shared Function getInstance() As GestorCaracterizacion
            If IsNothing(instance) Then
                instance = New GestorCaracterizacion()
            End If
            Return instance
        End Function

#Region "Proceso"
        ''' <summary>
        ''' Guarda el proceso y sus escenarios en una sola transacción. Retorna el id del proceso.
        ''' </summary>
        Public Function GuardarCaracterizacionProcesoA(ByVal dsProceso As DsProceso, ByVal dsEstudioEscenario As DsEstudioEscenario) As Integer
            ' Each save method here follows one pattern: get the DAO and the IDataBase from the
            ' locator, begin a transaction, do all writes through that db, commit, and on any
            ' exception roll back and rethrow, closing the connection in Finally either way.
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Dim idProceso As Integer
            Try
                db.BeginTran()
                ' Fills the empty fields of the incoming row from the process already saved for
                ' the same study before writing; the dataset must hold at least one process row,
                ' since index 0 is read here, otherwise the exception leads to the rollback below.
                CompletarConGuardado(dsProceso.TblProceso(0), ConsultarProcesoPoridEstudio(dsProceso.TblProceso(0).idEstudio).TblProceso)
                ' The id the DAO returns is what the function gives back; the escenarios are then
                ' written on the same db, so both commit or roll back together.
                idProceso = dao.GuardarProceso(dsProceso, db)
                GuardarEscenariosEstudio(dsEstudioEscenario, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                ' Rethrowing after the rollback lets the caller see the failure; the Return below
                ' is not reached in that case.
                Throw ex
            Finally
                db.Close()
            End Try
            Return idProceso
        End Function

        ''' <summary>
        ''' Guarda el proceso y las áreas del estudio que participan en él.
        ''' </summary>
        Public Sub GuardarCaracterizacionProcesoB(ByVal proceso As DsProceso, ByVal dsEstudioArea As DsEstudioArea)
            ' Same as GuardarCaracterizacionProcesoA, but the second write saves the study's areas
            ' through GestorEstudioArea, and no id is returned.
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                CompletarConGuardado(proceso.TblProceso(0), ConsultarProcesoPoridEstudio(proceso.TblProceso(0).idEstudio).TblProceso)
                dao.GuardarProceso(proceso, db)
                ' Passing db keeps the area writes inside this transaction, so a failure there
                ' also undoes the process save.
                GestorEstudioArea.getInstance().GuardarAreasEstudio(dsEstudioArea, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Returns the DAO's dataset unchanged.
        ''' </summary>
        Public Function ConsultarProcesoPoridProceso(ByVal idProceso As Integer) As DsProceso
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarProcesoPoridProceso(idProceso)
        End Function

        Public Function ConsultarProcesoPoridEstudio(ByVal idEstudio As Integer) As DsProceso
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarProcesoPoridEstudio(idEstudio)
        End Function

        ''' <summary>
        ''' True when the study DAO counts at least one process for the study; a count of zero gives
        ''' False.
        ''' </summary>
        Public Function ConsultarExistenciaCaracterizacionProceso(ByVal idEstudio As Integer) As Boolean
            Dim dao As IDaoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)
            Return dao.ContarEstudioEnProceso(idEstudio) > 0
        End Function
#End Region

#Region "Aplicacion"
        ''' <summary>
        ''' Guarda la aplicación y sus escenarios en una sola transacción.
        ''' </summary>
        Public Sub GuardarCaracterizacionAplicacion(ByVal aplicacion As DsAplicacion, ByVal dsEstudioEscenario As DsEstudioEscenario)
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                ' Same merge as for the process: empty columns of the application row are taken
                ' from the application already saved for the study.
                CompletarConGuardado(aplicacion.TblAplicacion(0), ConsultarAplicacionPoridEstudio(aplicacion.TblAplicacion(0).idEstudio).TblAplicacion)
                dao.GuardarAplicacion(aplicacion, db)
                GuardarEscenariosEstudio(dsEstudioEscenario, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Application counterpart of GuardarCaracterizacionProcesoB: saves the application and the
        ''' study areas in one transaction.
        ''' </summary>
        Public Sub GuardarCaracterizacionAplicacionB(ByVal aplicacion As DsAplicacion, ByVal dsEstudioArea As DsEstudioArea)
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                CompletarConGuardado(aplicacion.TblAplicacion(0), ConsultarAplicacionPoridEstudio(aplicacion.TblAplicacion(0).idEstudio).TblAplicacion)
                dao.GuardarAplicacion(aplicacion, db)
                GestorEstudioArea.getInstance().GuardarAreasEstudio(dsEstudioArea, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Also used by the application saves and by ConsultarExistenciaFichaTecnica to read what
        ''' is already stored for the study.
        ''' </summary>
        Public Function ConsultarAplicacionPoridEstudio(ByVal idEstudio As Integer) As DsAplicacion
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarAplicacionPoridEstudio(idEstudio)
        End Function

        Public Function ConsultarExistenciaCaracterizacion(ByVal idEstudio As Integer) As Boolean
            Dim dao As IDaoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)
            Return dao.ContarEstudioEnAplicacion(idEstudio) > 0
        End Function
#End Region

#Region "Ficha técnica"
        ''' <summary>
        ''' La ficha técnica (A) son los datos de la aplicación misma.
        ''' </summary>
        Public Sub GuardarFichaTecnicaA(ByVal fichaT As DsAplicacion)
            ' Saves only the application row, merged with what is already stored, so the fields
            ' filled in by earlier characterization steps are kept.
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                CompletarConGuardado(fichaT.TblAplicacion(0), ConsultarAplicacionPoridEstudio(fichaT.TblAplicacion(0).idEstudio).TblAplicacion)
                dao.GuardarAplicacion(fichaT, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Returns just the TblOrigenSistema table of the DAO's dataset.
        ''' </summary>
        Public Function ConsultarOrigenSistema() As DsOrigenSistema.TblOrigenSistemaDataTable
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarOrigenSistema().TblOrigenSistema
        End Function

        Public Sub GuardarFichaTecnicaB(ByVal requerimiento As DsRequerimientoAplicacion)
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                ' The requirement dataset is written as given, with no merge against stored data,
                ' unlike the process and application saves.
                dao.GuardarRequerimiento(requerimiento, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' ConsultarExistenciaRequerimiento relies on this, checking its TblRequerimientoAplicacion
        ''' for rows.
        ''' </summary>
        Public Function ConsultarRequerimiento(ByVal idAplicacion As Integer) As DsRequerimientoAplicacion
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarRequerimiento(idAplicacion)
        End Function

        Public Sub GuardarFichaTecnicaC(ByVal documentacion As DsDocumentacion)
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                ' Like GuardarFichaTecnicaB: the documentation is written as given, in its own
                ' transaction.
                dao.GuardarDocumentacion(documentacion, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub

        Public Function ConsultarDocumentacion(ByVal idAplicacion As Integer) As DsDocumentacion
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarDocumentacion(idAplicacion)
        End Function

        ''' <summary>
        ''' Hay ficha técnica cuando el estudio tiene su aplicación registrada.
        ''' </summary>
        Public Function ConsultarExistenciaFichaTecnica(ByVal idEstudio As Integer) As Boolean
            ' Reuses the application query, so the ficha counts as existing once any application
            ' row is stored for the study.
            Return ConsultarAplicacionPoridEstudio(idEstudio).TblAplicacion.Count > 0
        End Function

        Public Function ConsultarExistenciaDocumentacion(ByVal idAplicacion As Integer) As Boolean
            ' Checks only the first table of the returned dataset; an empty table gives False.
            Return ConsultarDocumentacion(idAplicacion).Tables(0).Rows.Count > 0
        End Function

        Public Function ConsultarExistenciaRequerimiento(ByVal idAplicacion As Integer) As Boolean
            Return ConsultarRequerimiento(idAplicacion).TblRequerimientoAplicacion.Count > 0
        End Function

        ''' <summary>
        ''' Marca terminado el estudio cuando se termina de diligenciar el requerimiento de la ficha.
        ''' </summary>
        Public Sub ActualizaEstadoFichaTecnica(ByVal idEstudio As Integer)
            Dim dao As IDaoEstudio = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio), IDaoEstudio)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                ' Passes True as the flag argument; this single update still runs in its own
                ' transaction, with rollback on failure.
                dao.ActualizarEstudioTerminado(idEstudio, True, db)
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
        ''' Cada paso de la caracterización diligencia solo sus campos; los que la fila trae vacíos
        ''' se toman de lo ya guardado para el estudio, para que guardar un paso no borre los otros.
        ''' </summary>
        Private Sub CompletarConGuardado(ByVal fila As DataRow, ByVal guardados As DataTable)
            ' With no saved row there is nothing to copy, and the incoming row is written as it
            ' came.
            If guardados.Rows.Count = 0 Then Return
            ' Only the first saved row is used, even if the study has more than one.
            Dim guardada As DataRow = guardados.Rows(0)
            For Each columna As DataColumn In fila.Table.Columns
                ' A column is filled only when it is null in the incoming row, exists by name in
                ' the saved table and is not null there, so values the caller set are never
                ' overwritten. Example: an incoming row with a null column X and a stored row
                ' where X holds a text gets that text copied, while its other set columns stay as
                ' they were.
                If fila.IsNull(columna) AndAlso guardados.Columns.Contains(columna.ColumnName) AndAlso Not guardada.IsNull(columna.ColumnName) Then
                    fila.Item(columna) = guardada.Item(columna.ColumnName)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Un escenario marcado y sin id se inserta; uno con id y ya no marcado se borra.
        ''' </summary>
        Private Sub GuardarEscenariosEstudio(ByVal dsEstudioEscenario As DsEstudioEscenario, ByVal db As IDataBase)
            ' The DAO is resolved once for all rows; every insert and delete goes through the
            ' caller's db, so they share the caller's transaction.
            Dim daoEscenario As IDaoEstudioEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenario), IDaoEstudioEscenario)
            For Each fila As DsEstudioEscenario.TblEstudioEscenarioRow In dsEstudioEscenario.TblEstudioEscenario
                Dim idEstudioEscenario As Integer = 0
                ' A null id is treated as 0, meaning the escenario has not been stored yet.
                If Not fila.IsidEstudioEscenarioNull Then idEstudioEscenario = fila.idEstudioEscenario
                ' A null selection flag counts as selected.
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                ' Four cases: selected without id inserts and writes the new id back into the row;
                ' not selected with an id deletes; selected with an id, or unselected without one,
                ' does nothing. Example: id null and seleccionado null gives an insert; id 7 and
                ' seleccionado False deletes escenario 7.
                If seleccionado And idEstudioEscenario = 0 Then
                    fila.idEstudioEscenario = daoEscenario.InsertarEstudioEscenario(fila, db)
                ElseIf Not seleccionado And idEstudioEscenario <> 0 Then
                    daoEscenario.EliminarEstudioEscenario(idEstudioEscenario, db)
                End If
            Next
        End Sub
    End Class
End Namespace
