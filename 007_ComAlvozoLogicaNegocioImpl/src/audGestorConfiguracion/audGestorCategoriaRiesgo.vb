' Business-layer operations for risk categories, all routed through the IDaoCategoriaRiesgo
' service resolved from LocalizadorAccesoDatos. Saving first checks row 0 of the incoming dataset
' against stored rows of the same company. A second row with the same description in the same risk
' model, or with the same code, is rejected with ExceptionLogicaNegocio. Otherwise the row is
' written inside a transaction on the shared IDataBase, and the DAO's returned id is the result.
' Deletion stamps the deleting user first, then deletes in its own transaction, and the other
' methods return DAO results as is.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Namespace audGestorConfiguracion
    ''' <summary>
    ''' Implementacion de las tareas
    ''' </summary>
    Public Class audGestorCategoriaRiesgo
        ''' <summary>
        ''' Stays Nothing until getInstance creates the single shared object.
        ''' </summary>
        Private Shared instance As audGestorCategoriaRiesgo = Nothing
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorCategoriaRiesgo
            ' Creates the instance on the first call; later calls reuse it.
            If IsNothing(instance) Then
                instance = New audGestorCategoriaRiesgo
            End If
            Return instance
        End Function
        ''' <summary>
        ''' Guarda una Categoria de Riesgo
        ''' </summary>
        Public Function GuardarCategoriaRiesgo(ByVal categoriaRiesgo As DsCategoriaRiesgo) As Integer
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            Dim ds As DsCategoriaRiesgo
            ' Only row 0 of TblCategoriaRiesgo is read, so callers must supply at least one row.
            ' The lookup matches risk model, description and company together.
            ds = daoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(categoriaRiesgo.TblCategoriaRiesgo(0).idModRiesgo, categoriaRiesgo.TblCategoriaRiesgo(0).descripcionCategoria, categoriaRiesgo.TblCategoriaRiesgo(0).idEmpresa)
            ' A match is a conflict only when it belongs to another row. For example, a stored row
            ' with id 5 and the same description blocks saving a row with id 7, but saving id 5
            ' itself passes as an edit.
            If ds.TblCategoriaRiesgo.Count > 0 AndAlso ds.TblCategoriaRiesgo(0).idCategoriaRiesgo <> categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo Then
                Dim exception As New ExceptionLogicaNegocio
                Dim errorLg As New ErrorLogicaNegocio
                ' The description fills the message placeholder, so the error names the clashing
                ' value.
                errorLg.Descripcion = String.Format(My.Resources.DescripcionErrores.CategoriaRiesgoExistePorConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa, categoriaRiesgo.TblCategoriaRiesgo(0).descripcionCategoria)
                exception.agregarError(errorLg)
                Throw exception
            End If
            ' Second check: the code must be unique within the company regardless of risk model,
            ' with the same rule that a match on its own id is allowed.
            ds = daoCategoriaRiesgo.ConsultarCategoriaPoridEmpresaAndCodigo(categoriaRiesgo.TblCategoriaRiesgo(0).idEmpresa, categoriaRiesgo.TblCategoriaRiesgo(0).codigo)
            If ds.TblCategoriaRiesgo.Count > 0 AndAlso ds.TblCategoriaRiesgo(0).idCategoriaRiesgo <> categoriaRiesgo.TblCategoriaRiesgo(0).idCategoriaRiesgo Then
                Dim exception As New ExceptionLogicaNegocio
                Dim errorLg As New ErrorLogicaNegocio
                errorLg.Descripcion = String.Format(My.Resources.DescripcionErrores.CategoriaRiesgoExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa, categoriaRiesgo.TblCategoriaRiesgo(0).codigo)
                exception.agregarError(errorLg)
                Throw exception
            End If
            Dim idCategoriaRiesgo As Integer
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Both checks run before BeginTran, so a rejected save never opens a transaction.
            Try
                database.BeginTran()
                ' The value the DAO returns is kept as the category id and returned after commit;
                ' on failure the exception propagates instead.
                idCategoriaRiesgo = daoCategoriaRiesgo.GuardarCategoriaRiesgo(categoriaRiesgo, database)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
            Return idCategoriaRiesgo
        End Function
        ''' <summary>
        ''' Consulta las categorias de acuerdo al identificador de categoria
        ''' </summary>
        Public Function ConsultarCategoriaRiesgoPoridCategoriaRiesgo(ByVal idCategoriaRiesgo As Integer) As DsCategoriaRiesgo
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            Return daoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridCategoriaRiesgo(idCategoriaRiesgo)
        End Function

        Public Function ConsultarCategoriaRiesgoPoridModRiesgo(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            Return daoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAndPoridEmpresa(idModRiesgo, idEmpresa)
        End Function
        Public Function ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(ByVal idModRiesgo As Integer, ByVal descripcionCategoria As String, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            Return daoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridModRiesgoAnddescripcionCategoriaAndidEmpresa(idModRiesgo, descripcionCategoria, idEmpresa)
        End Function
        Public Function ConsultarCategoriaRiesgoPoridEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            Return daoCategoriaRiesgo.ConsultarCategoriaRiesgoPoridEmpresa(idEmpresa)
        End Function
        Public Sub EliminarCategoriaRiesgo(ByVal id As Integer, ByVal idUsuario As Integer)
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            ' Runs before the transaction begins, so if the delete below fails and rolls back,
            ' this user update is not undone by that rollback.
            daoCategoriaRiesgo.ActualizarUsuarioParaEliminacionDeCategoria(id, idUsuario)
            Dim database As IDataBase
            database = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                database.BeginTran()
                daoCategoriaRiesgo.EliminarCategoriaRiesgo(id, database)
                database.CommitTran()
            Catch ex As Exception
                database.RollbackTran()
                ' A bare Throw rethrows the caught exception with its original stack trace.
                Throw
            Finally
                database.Close()
            End Try
        End Sub
        Public Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim dao As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            ' Filters by both category id and company, so an id belonging to another company
            ' yields no rows.
            Return dao.ConsultarCategoriaRiesgoPoridCategoriaRiesgoAndPoridEmpresa(idCategoria, idEmpresa)
        End Function
        Public Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsCategoriaRiesgo
            Dim dao As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            ' Looks up by description within the company only, not by risk model.
            Return dao.ConsultarCategoriaPoridEmpresaAnddescripcionCategoria(idEmpresa, descripcion)
        End Function

        ''' <summary>
        ''' Consulta los modelos de riesgo de una empresa
        ''' </summary>
        Public Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            ' Risk models of a company are read through the category DAO; no separate model DAO is
            ' involved.
            Return daoCategoriaRiesgo.ConsultarModRiesgos(idEmpresa)
        End Function

        Public Sub ActualizarSaldoProvisionDeCategoria(ByVal idCategoriaRiesgo As Integer, ByVal saldoProvision As Decimal)
            Dim daoCategoriaRiesgo As IDaoCategoriaRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgo)
            ' Writes directly through the DAO with no transaction or Close managed here.
            daoCategoriaRiesgo.ActualizarSaldoProvisionDeCategoria(idCategoriaRiesgo, saldoProvision)
        End Sub

    End Class
End Namespace
