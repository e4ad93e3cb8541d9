Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR
Imports Com.Alvozo.LogicaNegocio
Namespace audGestorConfiguracion
    ''' <summary>
    ''' Implementacion de las tareas
    ''' </summary>
    Public Class audGestorModeloCategoria
        ''' <summary>
        ''' Single shared instance, created on the first getInstance call and reused after that. The
        ''' private constructor below blocks any other construction.
        ''' </summary>
        Private Shared instance As audGestorModeloCategoria = Nothing
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorModeloCategoria
            If IsNothing(instance) Then
                instance = New audGestorModeloCategoria
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Consulta la relacion de las categorias que tiene un modelo de riesgo
        ''' </summary>
        Public Function ConsultarRelacionModeloCategorias(ByVal idModRiesgo As Integer) As DsModeloCategoria
            ' The DAO is fetched from the locator on each call rather than kept in a field, so the
            ' shared instance holds no other state.
            Dim daoModeloCategoria As IaudDaoModeloCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloCategoria)
            Return daoModeloCategoria.ConsultarRelacionModeloCategorias(idModRiesgo)
        End Function
        ''' <summary>
        ''' Elimina la relacion entre la categoria y el modelo de riesgo
        ''' </summary>
        Public Sub EliminarRelacionModeloCategoria(ByVal idModeloCategoria As Integer)
            Dim daoModeloCategoria As IaudDaoModeloCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloCategoria)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' The delete is given the same database object that is committed or rolled back,
                ' so the relation row is removed only if the commit succeeds.
                database.BeginTran()
                daoModeloCategoria.EliminarRelacionModeloCategoria(idModeloCategoria, database)
                database.CommitTran()
            Catch ex As Exception
                ' Any failure undoes the delete, and the exception is passed on to the caller.
                database.RollbackTran()
                Throw ex
            Finally
                ' Runs after either commit or rollback, so the connection is closed on both paths.
                database.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Consulta las categoria de una empresa que no estan asociadas a un modelo de riesgo
        ''' </summary>
        Public Function ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer) As DsModeloCategoria
            Dim daoModeloCategoria As IaudDaoModeloCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloCategoria)
            Return daoModeloCategoria.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(idEmpresa, idModRiesgo)
        End Function

        ''' <summary>
        ''' Establece la relacion de la categoria con el modelos
        ''' </summary>
        Public Function EstablecerRelacionModeloCategoria(ByVal modeloCategoria As DsModeloCategoria) As Integer
            Dim daoModeloCategoria As IaudDaoModeloCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloCategoria)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' The insert is given the database object so it joins this transaction and is
                ' undone with it on failure.
                database.BeginTran()
                EstablecerRelacionModeloCategoria = daoModeloCategoria.EstablecerRelacionModeloCategoria(modeloCategoria, database)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
        End Function

    End Class
End Namespace
