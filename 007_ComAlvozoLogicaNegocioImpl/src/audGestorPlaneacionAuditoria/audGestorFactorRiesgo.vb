' Business-layer access to risk factors: every public method obtains the risk-factor data-access
' object from LocalizadorAccesoDatos and either returns its query result unchanged or wraps its
' writes in a transaction. Write methods also take a database handle from the same locator, begin
' a transaction, pass the handle to the DAO, commit, and on any exception roll back and rethrow,
' closing the handle in every case. The save methods first reject a description already used by
' another factor of the same enterprise. The only state kept is the shared instance handed out by
' getInstance.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audGestorPlaneacionAuditoria

Namespace audGestorPlaneacionAuditoria
    Public Class audGestorFactorRiesgo
        'patrón Singleton para los gestores
        Private Shared instance As audGestorFactorRiesgo = Nothing

        ''' <summary>
        ''' Private so that getInstance is the only way to obtain an object of this class.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Creates the instance on the first call and returns that same object on every later call.
        ''' </summary>
        Public Shared Function getInstance() As audGestorFactorRiesgo
            If IsNothing(instance) Then
                instance = New audGestorFactorRiesgo()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Pure pass-through: the DAO is looked up on each call and its dataset is returned as is;
        ''' no database handle or transaction is opened here.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(ByVal idEmpresa As Int32, idsector As Integer, ByVal annoFiscal As Integer) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(idEmpresa, idsector, annoFiscal)
        End Function
        ''' <summary>
        ''' Writes the weight of every row in TblFactorRiesgoTipoAuditoria through one shared
        ''' handle, so all rows commit together or a failure undoes those already written; an empty
        ''' table just begins and commits with no DAO calls.
        ''' </summary>
        Public Sub GuardarPonderacionFactor(ByVal dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()
                ' Each row is handed to the DAO together with dataBase so its write joins the open
                ' transaction.
                For Each drFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In dsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoria
                    audDaoFactorRiesgo.GuardarPonderacionFactor(drFactorRiesgoTipoAuditoria, dataBase)
                Next
                dataBase.CommitTran()
            Catch e As Exception
                ' Rolling back before rethrowing discards rows written earlier in the loop; the
                ' bare Throw passes the original exception up unchanged.
                dataBase.RollbackTran()
                Throw
            Finally
                ' Runs after commit or rollback alike, so the handle is released on both paths.
                dataBase.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Same all-or-nothing pattern as GuardarPonderacionFactor, applied to the sector weight
        ''' rows of TblFactorRiesgoSector.
        ''' </summary>
        Public Sub GuardarPonderacionFactorSector(ByVal dsFactorRiesgosector As DsFactorRiesgoSector)
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()
                For Each drFactorRiesgosector As DsFactorRiesgoSector.TblFactorRiesgoSectorRow In dsFactorRiesgosector.TblFactorRiesgoSector
                    audDaoFactorRiesgo.GuardarPonderacionFactorSector(drFactorRiesgosector, dataBase)
                Next
                dataBase.CommitTran()
            Catch e As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Read-only pass-through filtered by enterprise and fiscal year, with no transaction.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(ByVal idEmpresa As Int32, ByVal annoFiscal As Integer) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresa(idEmpresa, annoFiscal)
        End Function

        Public Function ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Integer) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(idTipoAuditoria, idEmpresa, annoFiscal)
        End Function

        Public Function ConsultarFactoresRiesgoPorTipoAuditoria(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoria(idTipoAuditoria, idEmpresa, annoFiscal)
        End Function

        Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal annoFiscal As Integer) As DsFactorRiesgoTipoAuditoria
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccion(idTipoAuditoria, idEmpresa, annoFiscal)
        End Function

        ''' <summary>
        ''' Unlike the sibling queries this one returns a DsFactorRiesgoProcesoAuditado, so callers
        ''' get a different dataset shape.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(ByVal idTipoAuditoria As Int32, ByVal idEmpresa As Int32, ByVal AnnoFiscal As Integer) As DsFactorRiesgoProcesoAuditado
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaSeleccionPorTrabajoInterno(idTipoAuditoria, idEmpresa, AnnoFiscal)
        End Function

        ''' <summary>
        ''' Inserts each row of the dataset through InsertarFactorRiesgoTipoAuditoria within one
        ''' transaction; a failure on any row rolls back all inserts made so far.
        ''' </summary>
        Public Sub GuardarFactorRiesgoTipoAuditoria(ByVal dsFactorRiesgoTipoAuditoria As DsFactorRiesgoTipoAuditoria)
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            Dim dataBase As IDataBase
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()
                ' Rows are enumerated from the untyped Rows collection and cast to the typed row
                ' in the For Each header.
                For Each drFactor As DsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoriaRow In dsFactorRiesgoTipoAuditoria.TblFactorRiesgoTipoAuditoria.Rows
                    audDaoFactorRiesgo.InsertarFactorRiesgoTipoAuditoria(drFactor, dataBase)
                    Dim idprueba As Int32 = drFactor.idFactorRiesgo
                    Dim idprueba1 As Int32 = drFactor.idTipoAuditoria
                    Dim idprueba2 As String = drFactor.idEmpresa
                Next
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Read-only lookup by enterprise alone, with no fiscal-year filter.
        ''' </summary>
        Public Function ConsultarFactoresRiesgoPorEmpresaInterna(ByVal idEmpresa As Int32) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresaInterna(idEmpresa)
        End Function

        Public Function ConsultarFactoresRiesgoPorEmpresa(ByVal idEmpresa As Int32) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorEmpresa(idEmpresa)
        End Function
        Public Function ConsultarFactoresRiesgoPorTipoauditoriaClase(ByVal idTipoAuditoria As Int32) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactoresRiesgoPorTipoAuditoriaClase(idTipoAuditoria)
        End Function
        ''' <summary>
        ''' Requires both ids; the DAO decides how the enterprise narrows the match.
        ''' </summary>
        Public Function BuscarFactorRiesgoPorIdentificador(ByVal idFactorRiesgo As Int32, ByVal idEmpresa As Int32) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.BuscarFactorRiesgoPorIdentificador(idFactorRiesgo, idEmpresa)
        End Function

        Public Function BuscarFactorRiesgoPorDescripcion(ByVal idEmpresa As Int32, ByVal descripcionFactor As String) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.BuscarFactorRiesgoPorDescripcion(idEmpresa, descripcionFactor)
        End Function

        ''' <summary>
        ''' Runs the delete between BeginTran and CommitTran; the DAO call receives only the id, not
        ''' the dataBase handle.
        ''' </summary>
        Public Sub EliminarFactorRiesgo(ByVal idFactorRiesgo As Int32)
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()
                audDaoFactorRiesgo.EliminarFactorRiesgo(idFactorRiesgo)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Lookup by id alone, with no enterprise argument.
        ''' </summary>
        Public Function ConsultarFactorRiesgoPorId(ByVal idFactorRiesgo As Int32) As DsFactorRiesgo
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Return audDaoFactorRiesgo.ConsultarFactorRiesgoPorId(idFactorRiesgo)
        End Function

        ''' <summary>
        ''' Expects at least one row in TblFactorRiesgo, since row 0 is read unguarded; only that
        ''' first row's enterprise, description and id take part in the duplicate check, while the
        ''' whole dataset is passed to the DAO.
        ''' </summary>
        Public Sub GuardarFactorRiesgo(ByVal factorRiesgo As DsFactorRiesgo)
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim errorLogicaNegocio As New ErrorLogicaNegocio
            Dim dtFactores As DsFactorRiesgo = audDaoFactorRiesgo.ConsultarFactorPorDescripcionAndEmpresaValidarNombre(factorRiesgo.TblFactorRiesgo(0).idEmpresa, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
            ' A match blocks the save only when it belongs to another factor. Example: saving new
            ' id 0 named "X" while id 7 is named "X" gives 7 <> 0, so it fails; editing id 7 while
            ' keeping "X" gives 7 = 7, so it passes.
            If dtFactores.TblFactorRiesgo.Count > 0 AndAlso dtFactores.TblFactorRiesgo(0).idFactorRiesgo <> factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo Then
                Dim exception As New ExceptionLogicaNegocio
                errorLogicaNegocio = New ErrorLogicaNegocio
                ' The resource text is used as a format string with the rejected description as
                ' its argument, and the error is raised as an ExceptionLogicaNegocio.
                errorLogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorFactorRepetido, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
                exception.agregarError(errorLogicaNegocio)
                Throw exception
            End If

            ' The handle is obtained only after validation, so a rejected save never opens a
            ' transaction.
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()
                audDaoFactorRiesgo.GuardarFactorRiesgo(factorRiesgo, dataBase)
                dataBase.CommitTran()
            Catch e As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Same validation as GuardarFactorRiesgo; then an id of 0 means a new factor, which is
        ''' saved and linked to the audit type, and its generated id is returned. An existing factor
        ''' is only re-saved and the function reaches its end without Return, so it yields 0.
        ''' </summary>
        Public Function GuardarFactorRiesgoTipoauditoriaClase(ByVal factorRiesgo As DsFactorRiesgo, ByVal idTipoAuditoria As Integer) As Integer
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim errorLogicaNegocio As New ErrorLogicaNegocio
            Dim dtFactores As DsFactorRiesgo = audDaoFactorRiesgo.ConsultarFactorPorDescripcionAndEmpresaValidarNombre(factorRiesgo.TblFactorRiesgo(0).idEmpresa, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
            If dtFactores.TblFactorRiesgo.Count > 0 AndAlso dtFactores.TblFactorRiesgo(0).idFactorRiesgo <> factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo Then
                Dim exception As New ExceptionLogicaNegocio
                errorLogicaNegocio = New ErrorLogicaNegocio
                errorLogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorFactorRepetido, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
                exception.agregarError(errorLogicaNegocio)
                Throw exception
            End If

            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()

                ' The Return inside Try still runs Finally, so the handle is closed before the new
                ' id reaches the caller.
                If factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo = 0 Then
                    Dim idfactor As Integer = audDaoFactorRiesgo.GuardarFactorRiesgo(factorRiesgo, dataBase)
                    ' The link call receives the new id and the audit type but not the dataBase
                    ' handle.
                    audDaoFactorRiesgo.InsertarFactorTipoAuditoriaClase(idfactor, idTipoAuditoria)
                    dataBase.CommitTran()
                    Return idfactor
                Else
                    ' Existing factors keep their current links; only the factor data is saved.
                    Dim idfactor As Integer = audDaoFactorRiesgo.GuardarFactorRiesgo(factorRiesgo, dataBase)
                    dataBase.CommitTran()
                End If
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Function
        ''' <summary>
        ''' Mirrors GuardarFactorRiesgoTipoauditoriaClase, but links a new factor to a sector
        ''' through InsertarFactorSectorClase. It returns the new id on insert and 0 on update.
        ''' </summary>
        Public Function GuardarFactorRiesgosectorClase(ByVal factorRiesgo As DsFactorRiesgo, ByVal idsector As Integer) As Integer
            Dim audDaoFactorRiesgo As IaudDaoFactorRiesgo
            audDaoFactorRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)
            Dim errorLogicaNegocio As New ErrorLogicaNegocio
            Dim dtFactores As DsFactorRiesgo = audDaoFactorRiesgo.ConsultarFactorPorDescripcionAndEmpresaValidarNombre(factorRiesgo.TblFactorRiesgo(0).idEmpresa, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
            If dtFactores.TblFactorRiesgo.Count > 0 AndAlso dtFactores.TblFactorRiesgo(0).idFactorRiesgo <> factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo Then
                Dim exception As New ExceptionLogicaNegocio
                errorLogicaNegocio = New ErrorLogicaNegocio
                errorLogicaNegocio.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorFactorRepetido, factorRiesgo.TblFactorRiesgo(0).descripcionFactor)
                exception.agregarError(errorLogicaNegocio)
                Throw exception
            End If

            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                dataBase.BeginTran()

                ' Zero marks a factor not yet stored, the only case that creates the sector link.
                If factorRiesgo.TblFactorRiesgo(0).idFactorRiesgo = 0 Then
                    Dim idfactor As Integer = audDaoFactorRiesgo.GuardarFactorRiesgo(factorRiesgo, dataBase)
                    audDaoFactorRiesgo.InsertarFactorSectorClase(idfactor, idsector)
                    dataBase.CommitTran()
                    Return idfactor
                Else
                    Dim idfactor As Integer = audDaoFactorRiesgo.GuardarFactorRiesgo(factorRiesgo, dataBase)
                    dataBase.CommitTran()
                End If
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw
            Finally
                dataBase.Close()
            End Try
        End Function
    End Class
End Namespace
