Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Namespace audGestorConfiguracion
    ''' <summary>
    ''' Modelos de riesgo de auditoria y su seleccion por empresa
    ''' </summary>
    Public Class audGestorModeloRiesgo
        ''' <summary>
        ''' Holds the one shared instance. It is created on the first getInstance call and kept
        ''' afterwards; the class keeps no other state.
        ''' </summary>
        Private Shared instance As audGestorModeloRiesgo = Nothing
        ''' <summary>
        ''' The constructor is private, so callers can get an instance only through getInstance.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorModeloRiesgo
            ' Only the first call creates the object; every later call returns that same instance.
            If IsNothing(instance) Then
                instance = New audGestorModeloRiesgo
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Consulta los modelos de riesgo que puede seleccionar una empresa
        ''' </summary>
        Public Function ConsultarOpcionesModelosRiesgoParaEmpresa(ByVal idEmpresa As Integer) As DsModeloRiesgo
            ' The DAO is looked up from LocalizadorAccesoDatos on every call rather than kept in a
            ' field, so each method works on its own.
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            Return daoModeloRiesgo.ConsultarOpcionesModelosRiesgoParaEmpresa(idEmpresa)
        End Function

        ''' <summary>
        ''' Guarda la seleccion del modelo de riesgo para la empresa
        ''' </summary>
        Public Sub GuardarModeloRiesgoPorEmpresa(ByVal modelo As DsModeloRiesgo, ByVal seleccion As Boolean)
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            ' The selection flag goes to the DAO as given; no business rule is checked here before
            ' saving.
            daoModeloRiesgo.GuardarSeleccionModeloRiesgo(modelo, seleccion)
        End Sub

        ''' <summary>
        ''' Consulta las categorias asociadas a un modelo de riesgo de la empresa
        ''' </summary>
        Public Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            ' The DAO gets no IDataBase from this method, so it manages its own access.
            Return daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgo(idModRiesgo, idEmpresa)
        End Function

        ''' <summary>
        ''' Unlike ConsultarCategoriasPorModeloRiesgo, this method opens the IDataBase itself and
        ''' passes it to the DAO. It starts no transaction because it only reads.
        ''' </summary>
        Public Function ConsultarCategoriasPorModeloRiesgoInterna(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                Return daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoInterna(idModRiesgo, idEmpresa, database)
            Finally
                ' Close runs in Finally, after the return value has been computed, so the
                ' connection is closed whether the query returns or throws.
                database.Close()
            End Try
        End Function

        ''' <summary>
        ''' Elimina un modelo de riesgo que no tenga categorias asociadas
        ''' </summary>
        Public Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer)
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            ' A model still used by any category cannot be deleted. For example, a count of 2
            ' throws the business exception before a connection is opened, so nothing is touched.
            If daoModeloRiesgo.ContarModeloRiesgoEnCategoriaRiesgo(idModeloRiesgo) > 0 Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                ' The model id fills the placeholder of the resource message.
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorModeloRiesgoExistenteEnCategoria, idModeloRiesgo)
                excepcion.agregarError([error])
                Throw excepcion
            End If
            Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                ' The delete runs inside a transaction, and CommitTran is reached only if the DAO
                ' returns without an exception.
                database.BeginTran()
                daoModeloRiesgo.EliminarModeloRiesgo(idModeloRiesgo, database)
                database.CommitTran()
            Catch ex As Exception
                ' On any failure the transaction is rolled back first, and then the same exception
                ' goes to the caller.
                database.RollbackTran()
                Throw ex
            Finally
                ' Closes the connection on both success and failure.
                database.Close()
            End Try
        End Sub

        Public Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As DsModeloRiesgo
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            Return daoModeloRiesgo.ConsultarModeloRiesgoPorIdModelo(IdModeloRiesgo)
        End Function

        ''' <summary>
        ''' Guarda el modelo de riesgo. El nombre y el codigo no se repiten en la empresa
        ''' </summary>
        Public Sub GuardarModeloRiesgo(ByVal modeloRiesgo As DsModeloRiesgo)
            Dim daoModeloRiesgo As IaudDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoModeloRiesgo)
            ' Only the first row of TblModRiesgo is validated and saved as the model, so the
            ' dataset must contain at least one row or the indexer throws.
            Dim modelo As DsModeloRiesgo.TblModRiesgoRow = modeloRiesgo.TblModRiesgo(0)

            Dim ds As DsModeloRiesgo = daoModeloRiesgo.ConsultarModeloRiesgoPorNombreModalidadAndIdEmpresa(modelo.nombreModalidad, modelo.idEmpresa)
            ' A model found with the same name in the same company counts as a conflict only if it
            ' is a different model. When updating, the lookup finds the row itself and passes. For
            ' example, saving id 5 named "A" passes if the stored "A" has id 5, and throws if it
            ' has id 7. Only the first row returned is compared.
            If ds.TblModRiesgo.Count > 0 AndAlso ds.TblModRiesgo(0).idModRiesgo <> modelo.idModRiesgo Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorModRiesgoExistePorNombreModeloAndidEmpresa, modelo.nombreModalidad)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            ' The code check is skipped when the code is null or empty, so any number of models in
            ' a company may have no code.
            If Not modelo.IscodigoNull AndAlso modelo.codigo <> "" Then
                ' ds is reused for the second lookup, by company and code, with the same same-id
                ' rule as the name check.
                ds = daoModeloRiesgo.ConsultarModeloPoridEmpresaAndCodigo(modelo.idEmpresa, modelo.codigo)
                If ds.TblModRiesgo.Count > 0 AndAlso ds.TblModRiesgo(0).idModRiesgo <> modelo.idModRiesgo Then
                    Dim excepcion As New ExceptionLogicaNegocio
                    Dim [error] As New ErrorLogicaNegocio
                    [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorModRiesgoYaExistePorCodigoAndidEmpresa, modelo.codigo)
                    excepcion.agregarError([error])
                    Throw excepcion
                End If
            End If

            ' The connection and transaction are opened only after both uniqueness checks pass;
            ' the checks themselves run outside the transaction.
            Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                database.BeginTran()
                daoModeloRiesgo.GuardarModeloRiesgo(modeloRiesgo, database)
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
