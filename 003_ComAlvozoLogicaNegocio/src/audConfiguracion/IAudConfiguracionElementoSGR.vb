' Sets out the contract for maintaining a company's risk categories and linking them to risk
' models. Categories are listed, searched by id or description, loaded, saved (returning an
' Integer) and deleted along with a user id. Model links are listed per model, offered from the
' company's unlinked categories, created from a DsModeloCategoria, and deleted by link id.
Imports Com.Alvozo.Modelo
Namespace audConfiguracion

#Region "Adminsitrar categorias de riesgo"

    Public Interface IaudConfiguracionElementoSGR

        Function ConsultarCategorias(ByVal IdEmpresa As Integer) As DsCategoriaRiesgo
        Sub EliminarCategoria(ByVal IdCategoria As Integer, ByVal idUsuario As Integer)
        Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
        Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsCategoriaRiesgo
        Function CargarCategoria(ByVal idCategoria As Integer) As DsCategoriaRiesgo
        Function GuardarCategoria(ByVal categoria As DsCategoriaRiesgo) As Integer
        Function ConsultarRelacionModeloCategorias(ByVal idModRiesgo As Integer) As DsModeloCategoria
        Sub EliminarRelacionModeloCategoria(ByVal idModeloCategoria As Integer)
        Function ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer) As DsModeloCategoria

        Function EstablecerRelacionModeloCategoria(ByVal modeloCategoria As DsModeloCategoria) As Integer

    End Interface

#End Region

End Namespace
