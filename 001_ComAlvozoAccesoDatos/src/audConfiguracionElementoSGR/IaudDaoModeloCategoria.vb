' Declares reading, creating and removing links between an idModRiesgo and categories as
' DsModeloCategoria sets, including a company's categories not yet linked to that model; create
' and remove take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionElementoSGR
Public Interface IaudDaoModeloCategoria
    Function ConsultarRelacionModeloCategorias(ByVal idModRiesgo As Integer) As DsModeloCategoria
    Sub EliminarRelacionModeloCategoria(ByVal idModeloCategoria As Integer, ByVal db As IDataBase)
    Function ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer) As DsModeloCategoria
    Function EstablecerRelacionModeloCategoria(ByVal modeloCategoria As DsModeloCategoria, ByVal db As IDataBase) As Integer

End Interface
End Namespace
