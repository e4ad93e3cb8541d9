' Serves risk configuration requests by forwarding them to two gestors. Category calls go to the
' instance from audGestorCategoriaRiesgo.getInstance, and model-to-category link calls go to the
' one from audGestorModeloCategoria.getInstance. Each method fetches its gestor per call and
' returns that gestor's result unchanged, so the class holds no state and needs no call order. Any
' rules on deletion, duplicates or saving belong to the gestors.
Imports Com.Alvozo.LogicaNegocioImpl.audGestorConfiguracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
''' <summary>
''' Clase de Lógica de Negocio Implementada  para Configuración de Riesgos(Categorias Y Factores)
''' </summary>
''' <remarks></remarks>
Public Class audConfiguracionElementoSGR
    Implements IaudConfiguracionElementoSGR

#Region "audCategoriaRiesgo"
    Public Function ConsultarCategorias(ByVal IdEmpresa As Integer) As LogicaNegocio.DsCategoriaRiesgo Implements IaudConfiguracionElementoSGR.ConsultarCategorias
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        Return gestorCategoria.ConsultarCategoriaRiesgoPoridEmpresa(IdEmpresa)
    End Function

    ''' <summary>
    ''' The user id travels with the category id to the gestor's delete call; this class does not
    ''' use it itself.
    ''' </summary>
    Public Sub EliminarCategoria(ByVal IdCategoria As Integer, ByVal idUsuario As Integer) Implements IaudConfiguracionElementoSGR.EliminarCategoria
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        gestorCategoria.EliminarCategoriaRiesgo(IdCategoria, idUsuario)
    End Sub

    ''' <summary>
    ''' Loading by category id alone is served by the gestor's query keyed on the category. This
    ''' differs from BuscarCategoriaPorIdentificador, which also takes the company.
    ''' </summary>
    Public Function CargarCategoria(ByVal idCategoria As Integer) As LogicaNegocio.DsCategoriaRiesgo Implements IaudConfiguracionElementoSGR.CargarCategoria
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        Return gestorCategoria.ConsultarCategoriaRiesgoPoridCategoriaRiesgo(idCategoria)
    End Function

    Public Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As LogicaNegocio.DsCategoriaRiesgo Implements IaudConfiguracionElementoSGR.BuscarCategoriaPorDescripcion
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        Return gestorCategoria.BuscarCategoriaPorDescripcion(idEmpresa, descripcion)
    End Function

    ''' <summary>
    ''' Arguments go to the gestor in the order category, then company, which is the reverse of
    ''' BuscarCategoriaPorDescripcion.
    ''' </summary>
    Public Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As LogicaNegocio.DsCategoriaRiesgo Implements IaudConfiguracionElementoSGR.BuscarCategoriaPorIdentificador
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        Return gestorCategoria.BuscarCategoriaPorIdentificador(idCategoria, idEmpresa)
    End Function

    ''' <summary>
    ''' Returns the Integer produced by the gestor's save as is; this class gives that number no
    ''' meaning of its own.
    ''' </summary>
    Public Function GuardarCategoria(ByVal categoria As LogicaNegocio.DsCategoriaRiesgo) As Integer Implements IaudConfiguracionElementoSGR.GuardarCategoria
        Dim gestorCategoria As audGestorCategoriaRiesgo = audGestorCategoriaRiesgo.getInstance
        Return gestorCategoria.GuardarCategoriaRiesgo(categoria)
    End Function

#End Region
#Region "audFactorRiesgo"

#End Region
#Region "Modelo Categoria"
    Public Function ConsultarRelacionModeloCategorias(ByVal idModRiesgo As Integer) As LogicaNegocio.DsModeloCategoria Implements IaudConfiguracionElementoSGR.ConsultarRelacionModeloCategorias
        Dim gestorModCategoria As audGestorModeloCategoria = audGestorModeloCategoria.getInstance
        Return gestorModCategoria.ConsultarRelacionModeloCategorias(idModRiesgo)
    End Function

    Public Sub EliminarRelacionModeloCategoria(ByVal idModeloCategoria As Integer) Implements IaudConfiguracionElementoSGR.EliminarRelacionModeloCategoria
        Dim gestorModCategoria As audGestorModeloCategoria = audGestorModeloCategoria.getInstance
        gestorModCategoria.EliminarRelacionModeloCategoria(idModeloCategoria)
    End Sub

    ''' <summary>
    ''' Returns model-category rows, not category rows, listing the company's categories that the
    ''' gestor finds unlinked to the given risk model.
    ''' </summary>
    Public Function ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer) As LogicaNegocio.DsModeloCategoria Implements IaudConfiguracionElementoSGR.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo
        Dim gestorModCategoria As audGestorModeloCategoria = audGestorModeloCategoria.getInstance
        Return gestorModCategoria.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(idEmpresa, idModRiesgo)
    End Function

    ''' <summary>
    ''' The relation dataset is forwarded whole, and the gestor's Integer result is returned
    ''' untouched.
    ''' </summary>
    Public Function EstablecerRelacionModeloCategoria(ByVal modeloCategoria As LogicaNegocio.DsModeloCategoria) As Integer Implements IaudConfiguracionElementoSGR.EstablecerRelacionModeloCategoria
        Dim gestorModCategoria As audGestorModeloCategoria = audGestorModeloCategoria.getInstance
        Return gestorModCategoria.EstablecerRelacionModeloCategoria(modeloCategoria)
    End Function

#End Region
End Class
