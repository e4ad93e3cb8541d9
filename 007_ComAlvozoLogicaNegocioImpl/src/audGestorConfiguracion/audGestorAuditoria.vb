' Business-layer facade for audit configuration. Each method resolves a data-access object from
' LocalizadorAccesoDatos by key and forwards its arguments to it, and the query methods return the
' DAO's dataset unchanged. Saves and deletes of audit types and COBIT criteria, and saves of COBIT
' questions, also resolve the shared IDataBase service. They wrap the DAO call in BeginTran, then
' CommitTran on success or RollbackTran and rethrow on any exception, and Close in every case.
' EliminarPreguntaCobit calls its DAO without that wrapper. Callers reach the object only through
' getInstance, which builds one shared instance on first use.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos.audConfiguracionAuditoria


Namespace audGestorConfiguracion
    ''' <summary>
    ''' Implementacion de las tareas
    ''' </summary>

    Public Class audGestorAuditoria
        ''' <summary>
        ''' Stays Nothing until the first getInstance call creates the shared object.
        ''' </summary>
        Private Shared instance As audGestorAuditoria = Nothing

        ''' <summary>
        ''' Private, so getInstance is the only way to obtain an object.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorAuditoria
            ' The first call creates the instance, and every later call returns that same object;
            ' the class keeps no other state.
            If IsNothing(instance) Then
                instance = New audGestorAuditoria
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Consuliar Auditor por la Entidad Auditada
        ''' </summary>
        Public Function ConsultarAuditoriasPorEntidadAuditada(ByVal idEmpresa As Integer) As DsAuditoria
            ' The DAO is resolved from the locator on each call rather than cached in a field.
            Dim dao As IaudDaoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoAuditoria)
            Return dao.ConsultarAuditoriasPorEntidadAuditada(idEmpresa)
        End Function
        ''' <summary>
        ''' Consulta la Pregunta cobit por el id de la pregunta
        ''' </summary>
        Public Function ConsultarPreguntasPorid(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As DataSet
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            ' The question and criterion ids travel as strings, exactly as received, together with
            ' the company id.
            Return dao.ConsultarPreguntaCobit(idPregunta, idCriterio, idEmpresa)
        End Function
        Public Sub GuardarPreguntaCobit(ByVal Pregunta As DsPreguntaCobit)
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Order matters: BeginTran before the DAO call and CommitTran after it. Any exception
            ' rolls back and propagates, and Finally closes the database whether the save
            ' succeeded or failed.
            Try
                database.BeginTran()
                Dim result As Integer = dao.GuardarPreguntaCobit(Pregunta)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
            Return
        End Sub
        Public Sub EliminarPreguntaCobit(ByVal idPregunta As Integer)
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            ' No BeginTran, CommitTran or Close surrounds this call; the DAO receives only the id.
            dao.EliminarPreguntaCobit(idPregunta)
        End Sub

        ''' <summary>
        ''' Consuliar el tipo de Auditoria
        ''' </summary>
        ''' <param name="idTipoAuditoria">Filtro de Tipo de Auditoria</param>
        Public Function CargarTipoAuditoria(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria
            ' Makes the same DAO call as ConsultarTipoAuditoriaPorid, so both methods return
            ' identical results for the same id.
            Dim dao As IaudDaoTipoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoAuditoria)
            Return dao.ConsultarTipoAuditoriaPorid(idTipoAuditoria)
        End Function

        ''' <summary>
        ''' Consulta el Tipo de Auditoria por el id del tipo de auditoria
        ''' </summary>
        Public Function ConsultarTipoAuditoriaPorid(ByVal idTipoAuditoria As Integer) As DsTiposAuditoria
            Dim dao As IaudDaoTipoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoAuditoria)
            Return dao.ConsultarTipoAuditoriaPorid(idTipoAuditoria)
        End Function


        Public Sub GuardarTipoAuditorias(ByVal TipoAuditoria As DsTiposAuditoria)
            Dim dao As IaudDaoTipoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoAuditoria)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try
                database.BeginTran()
                ' The open IDataBase is handed to the DAO so its write takes part in the
                ' transaction begun just above.
                Dim result As Integer = dao.GuardarTipoAuditorias(TipoAuditoria, database)

                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
            Return
        End Sub

        Public Sub EliminarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
            Dim dao As IaudDaoTipoAuditoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoAuditoria)
            Dim database As IDataBase

            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try
                database.BeginTran()
                ' Receives the same open IDataBase, so a failed delete is rolled back by the Catch
                ' below.
                dao.EliminarTipoAuditoria(IdTipoAuditoria, database)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Consulta el Criterio Cobit
        ''' </summary>
        ''' <param name="idEmpresa">Filtro de Empresa</param>
        Public Function CargarCriterioCobit(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            ' Makes the same DAO call as ConsultarCriterioCobitPorid; note the DAO takes the
            ' company id first, then the criterion id.
            Return dao.ConsultarCriterioCobitPorId(idEmpresa, idCriterioCobit)
        End Function

        Public Function ConsultarCriterioCobitPorid(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            Return dao.ConsultarCriterioCobitPorId(idEmpresa, idCriterioCobit)
        End Function

        Public Function ConsultarCriterioCobitPoridEmpresa(ByVal idEmpresa As Integer, ByVal idCriterioCobit As String) As DsCriterioCobit
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            ' Differs from ConsultarCriterioCobitPorid only in the DAO method called, with the
            ' same argument order.
            Return dao.ConsultarCriterioCobitPoridEmpresa(idEmpresa, idCriterioCobit)
        End Function

        Public Sub GuardarCriterioCobit(ByVal CriterioCobit As DsCriterioCobit)
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                database.BeginTran()
                ' Runs between BeginTran and CommitTran, so an exception here triggers
                ' RollbackTran, and Close still runs afterwards.
                Dim result As Integer = dao.GuardarCriterioCobit(CriterioCobit)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
            Return
        End Sub
        Public Sub EliminarCriterioCobit(ByVal IdCriterioCobit As Integer)
            Dim dao As IaudDaoCriterioCobit = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoCriterioCobit)
            Dim database As IDataBase

            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try
                database.BeginTran()
                ' The criterion id is an Integer here while the query methods take it as a String;
                ' it is passed through unchanged.
                dao.EliminarCriterioCobit(IdCriterioCobit)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
        End Sub

    End Class

End Namespace
