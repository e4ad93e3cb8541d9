' Handles studies at the business layer through a single shared instance. Saving checks that the
' name is unique within the company, copies the macroprocess type from the linked process, stores
' the study, and for one study type adds predefined audit objectives before clearing the finished
' flag. Deleting is refused while the study is still counted in applications or processes. The
' delete itself runs inside a transaction that is closed whatever the outcome. Most other methods
' pass straight through to IDaoEstudio. EliminacionEnCascada walks the tables registered as
' dependants of a table, down to grandchildren, and deletes through the caller's connection,
' deleting dependants before the tables they belong to.
Imports Com.Alvozo.Comunes.Herramientas
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    Public Class GestorEstudio
        ''' <summary>
        ''' Shared instance, created lazily by getInstance; the private constructor keeps it the
        ''' only one.
        ''' </summary>
        Private Shared instance As GestorEstudio = Nothing

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudio
            If IsNothing(instance) Then
                instance = New GestorEstudio()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Reads only the first TblEstudio row of estudio and returns the id that
        ''' Dao.GuardarEstudio gives back.
        ''' </summary>
        Public Function GuardarEstudio(ByVal estudio As DsEstudio)
            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Dim DaoPE As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
            Dim estudiosEncontrados As DsEstudio = Dao.ConsultarEstudioPoridEmpresaAndnombreEstudioParavalidarNombre(estudio.TblEstudio.Item(0).idEmpresa, estudio.TblEstudio.Item(0).nombreEstudio)
            If estudiosEncontrados.TblEstudio.Count > 0 Then
                ' A name match is allowed only when it is the same study, as when study 5 is saved
                ' again under its own name. A new study (for example id 0) named like existing
                ' study 5 raises ExceptionLogicaNegocio with ErrorEstudioRepetido.
                If Not estudiosEncontrados.TblEstudio.Item(0).idEstudio = estudio.TblEstudio.Item(0).idEstudio Then
                    Dim elError As ErrorLogicaNegocio
                    Dim elException As New ExceptionLogicaNegocio()
                    elError = New ErrorLogicaNegocio()
                    elError.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorEstudioRepetido, estudio.TblEstudio.Item(0).nombreEstudio)
                    elException.agregarError(elError)
                    Throw elException
                End If
            End If

            ' This connection is shared by the save and the finished-flag update. Finally closes
            ' it on both success and failure, and any error is rolled back and rethrown.
            Dim daoDB As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try

                ' An idProcesoEmpresa of 0 means no linked process. Otherwise the process must
                ' exist, because its first row supplies idTipoMacroproceso, which is copied onto
                ' the study before saving.
                If estudio.TblEstudio.Item(0).idProcesoEmpresa <> 0 Then
                    Dim idProceso As Integer = estudio.TblEstudio.Item(0).idProcesoEmpresa
                    Dim existeProceso As DsProcesoEmpresa = DaoPE.ConsultarProcesoPorIdProcesoEmpresa(idProceso)
                    Dim idMacroproceso As Integer = existeProceso.TblProcesoEmpresa.Item(0).idTipoMacroproceso()
                    estudio.TblEstudio.Item(0).idTipoMacroproceso = idMacroproceso
                End If

                Dim idGuardado As Integer = Dao.GuardarEstudio(estudio, daoDB)
                ' Only studies with idTipoEstudio 2 get the predefined audit objectives, keyed by
                ' the new id and the study's company.
                If estudio.TblEstudio.Item(0).idTipoEstudio = 2 Then
                    Dim daoCuentas As New AccesoDatosImpl.audEjecutarAuditoria.audDaoObjetivosAuditoria()
                    daoCuentas.InsertarObjetivoAuditoriaPredefinidosAEstudioModelo(idGuardado, estudio.TblEstudio.Item(0).idEmpresa)
                End If

                ' Every save ends by setting the study's finished flag to False, including saves
                ' of an existing study.
                Dao.ActualizarEstudioTerminado(idGuardado, False, daoDB)

                Return idGuardado

            Catch ex As Exception
                daoDB.RollbackTran()
                Throw ex
            Finally
                daoDB.Close()
            End Try

        End Function


        Public Function ConsultarEstudios(idEmpresa As Integer) As DsEstudio

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioPorIdEmpresa(idEmpresa)

        End Function

        Public Function ConsultarEstudioParaCreacion(idEstudio As Integer) As DsEstudio

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioParaCreacion(idEstudio)

        End Function

        Public Function ConsultarEstudioPoridEstudio(idEstudio As Integer) As DsEstudio

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioPoridEstudio(idEstudio)

        End Function
        ''' <summary>
        ''' Calls the same DAO query as ConsultarEstudioPoridEmpresaAndnombreEstudio. GuardarEstudio
        ''' uses a separate query for its name check.
        ''' </summary>
        Public Function BuscarEstudioPorNombre(idEmpresa As Integer, nombreEstudio As String) As DsEstudio

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioPoridEmpresaAndnombreEstudio(idEmpresa, nombreEstudio)

        End Function

        Public Function ConsultarEstudioPoridEmpresaAndnombreEstudio(idEmpresa As Integer, nombreEstudio As String) As DsEstudio
            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioPoridEmpresaAndnombreEstudio(idEmpresa, nombreEstudio)
        End Function

        Public Function ConsultarEstudioPoridMacroproceso(idMacroproceso As Integer) As DsEstudio

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudioPoridMacroproceso(idMacroproceso)

        End Function


        ''' <summary>
        ''' Both usage checks run before any connection is opened. If either count is above zero,
        ''' ExceptionLogicaNegocio is raised with the EstudioTieneCaracterizacion message formatted
        ''' with id, and nothing is deleted.
        ''' </summary>
        Public Sub EliminarEstudio(id As Integer)

            Dim DaoEstudio As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Dim numeroAplicaciones As Integer = DaoEstudio.ContarEstudioEnAplicacion(id)
            If numeroAplicaciones > 0 Then
                Dim elError As ErrorLogicaNegocio
                Dim elException As New ExceptionLogicaNegocio()

                elError = New ErrorLogicaNegocio()
                elError.Descripcion = String.Format(My.Resources.DescripcionErrores.EstudioTieneCaracterizacion, id)
                elException.agregarError(elError)
                Throw elException

            End If

            ' The second guard counts processes that use the study and reports the same message as
            ' the first.
            numeroAplicaciones = DaoEstudio.ContarEstudioEnProceso(id)
            If numeroAplicaciones > 0 Then
                Dim elError As ErrorLogicaNegocio
                Dim elException As New ExceptionLogicaNegocio()

                elError = New ErrorLogicaNegocio()
                elError.Descripcion = String.Format(My.Resources.DescripcionErrores.EstudioTieneCaracterizacion, id)
                elException.agregarError(elError)
                Throw elException
            End If

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


            ' A failure here is rolled back and rethrown to the caller.
            Try
                ' Delete, commit and rollback share one transaction on this connection, and
                ' Finally closes it on every path.
                db.BeginTran()
                DaoEstudio.EliminarEstudio(id, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw
            Finally
                db.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Runs without a transaction or connection from this layer; the DAO handles persistence on
        ''' its own.
        ''' </summary>
        Public Sub AdicionarNumeroParticipante(idEstudio As Integer, numeroParticipante As Integer)

            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Dao.AdicionarNumeroParticipante(idEstudio, numeroParticipante)

        End Sub

        Public Function ConsultarEstudiosParaEvaluador(idArea As Integer) As DsEstudio
            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudiosParaEvaluador(idArea)
        End Function

        Public Function ConsultarEstudiosPorUsuario(idUsuario As Integer, idEmpresa As Integer) As DsEstudio
            Dim Dao As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Return Dao.ConsultarEstudiosPorUsuario(idUsuario, idEmpresa)
        End Function

        ''' <summary>
        ''' Deletes rows matching criterioEliminacion in columna from the tables registered under
        ''' nombreTabla, down to the grandchild level, and then from nombreTabla itself. Any
        ''' exception is passed on to the caller; db is owned by the caller and is neither committed
        ''' nor closed here.
        ''' </summary>
        Public Sub EliminacionEnCascada(ByVal nombreTabla As String, ByVal columna As String, ByVal criterioEliminacion As String, db As IDataBase)
            Dim nombreColumnaClave As String
            Dim columnaRef As DataColumn
            Dim DaoEstudio As IDaoEstudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
            Dim numeroRegistrosTablaHija As DsTablasEliminacionCascada
            Dim valorClavePrimaria As String
            Dim claves As DsTablasEliminacionCascada
            Dim numeroRegistrosTablaNieta As Integer
            Try
                ' Child tables are those registered for nombreTabla. An empty list means only
                ' nombreTabla itself is deleted at the end.
                Dim idTablasHijas As DsTablasEliminacionCascada = DaoEstudio.ConsultarTablasEliminacionCascada(nombreTabla, db)

                For Each tablahija As DsTablasEliminacionCascada.TblTablasEliminacionCascadaRow In idTablasHijas.TblTablasEliminacionCascada

                    Dim idTablasNietas As DsTablasEliminacionCascada = DaoEstudio.ConsultarTablasEliminacionCascada(tablahija.nombreTabla, db)
                    ' A child with no registered tables of its own is deleted directly (the Else
                    ' below). A child that has them is deleted after its grandchildren.
                    If idTablasNietas.TblTablasEliminacionCascada.Count > 0 Then
                        For Each tablanieta As DsTablasEliminacionCascada.TblTablasEliminacionCascadaRow In idTablasNietas.TblTablasEliminacionCascada

                            ' Asks whether the grandchild table has the filter column. The answer
                            ' decides whether the grandchild is deleted by the same criterion.
                            numeroRegistrosTablaHija = DaoEstudio.ConsultarExistenciaColumnaEnTabla(tablanieta.nombreTabla, columna, db)

                            ' No rows means the column is absent. In that case no delete is issued
                            ' for this grandchild, and the loop reads key data from the child
                            ' table rows that match the criterion.
                            If numeroRegistrosTablaHija.TblTablasEliminacionCascada.Count = 0 Then
                                Dim idTablasBisnietas As DsTablasEliminacionCascada = DaoEstudio.ConsultarTablasEliminacionCascada(tablanieta.nombreTabla, db)
                                For Each tablabisnieta As DsTablasEliminacionCascada.TblTablasEliminacionCascadaRow In idTablasBisnietas.TblTablasEliminacionCascada
                                    numeroRegistrosTablaNieta = 0
                                    nombreColumnaClave = DaoEstudio.ConsultarNombreClavePrimaria(tablanieta.nombreTabla, db)
                                    claves = DaoEstudio.ConsultarIdentidicadoresTablasNietas(tablahija.nombreTabla, columna, criterioEliminacion, db)

                                    For Each claveSecundaria As DsTablasEliminacionCascada.TblTablasEliminacionCascadaRow In claves.TblTablasEliminacionCascada
                                        ' The key column is the second column (index 1) of the
                                        ' identifiers result. numeroRegistrosTablaNieta is the row
                                        ' index, reset for each great-grandchild, so three
                                        ' matching rows are read at indices 0, 1 and 2.
                                        columnaRef = claves.TblTablasEliminacionCascada.Columns.Item(1)
                                        nombreColumnaClave = columnaRef.ColumnName
                                        valorClavePrimaria = claves.TblTablasEliminacionCascada.Rows(numeroRegistrosTablaNieta).Item(1).ToString
                                        numeroRegistrosTablaNieta += 1


                                    Next
                                Next
                            Else
                                ' The grandchild has the column, so it is deleted by the same
                                ' column and criterion before its parent child table.
                                DaoEstudio.EliminacionEnCascada(tablanieta.nombreTabla, columna, criterioEliminacion, db)
                            End If

                        Next
                        ' The child goes after all of its grandchildren, so its dependants are
                        ' gone first.
                        DaoEstudio.EliminacionEnCascada(tablahija.nombreTabla, columna, criterioEliminacion, db)
                    Else
                        DaoEstudio.EliminacionEnCascada(tablahija.nombreTabla, columna, criterioEliminacion, db)
                    End If

                Next
                ' nombreTabla is deleted last, after every registered child, all on the caller's
                ' connection and transaction.
                DaoEstudio.EliminacionEnCascada(nombreTabla, columna, criterioEliminacion, db)

            Catch ex As Exception
                ' A bare Throw rethrows with the original stack trace. db is left open and
                ' uncommitted for the caller.
                Throw
            Finally
            End Try
        End Sub
    End Class
End Namespace
