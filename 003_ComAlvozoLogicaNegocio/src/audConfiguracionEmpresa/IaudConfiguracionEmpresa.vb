' Contract for business logic that configures an auditing company: it loads a company or an audit
' process, reads and saves the company-type and economic-sector catalogs, lists evaluation
' methods, and manages risk models and their categories for a company. Every exchange uses typed
' datasets from the model namespace, with integer identifiers selecting records.
Imports Com.Alvozo.Modelo

Namespace audConfiguracionEmpresa
Public Interface IaudConfiguracionEmpresa

    Function CargarEmpresa(ByVal idEmpresa As Integer) As DsEmpresa
    Function CargarProceso(ByVal idProceso As Integer) As DsTrabajosAuditoria
    Function ConsultarTipoEmpresa() As DsTipoEmpresa
    Function ConsultarSectorEconomico() As DsSectorEconomico
    Function ObtenerMetodo() As DsMetodoEvaluacion
    Sub GuardarSectorEconomico(ByVal tipoE As DsSectorEconomico)
    Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico
    Sub GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa)
    Function ConsultarOpcionesModelosRiesgoParaEmpresa(ByVal idEmpresa As Integer) As DsModeloRiesgo
    Sub GuardarModeloRiesgoPorEmpresa(ByVal modelo As DsModeloRiesgo, ByVal seleccion As Boolean)
    ''' <summary>
    ''' Both category queries take a risk model identifier plus a company identifier, so results are
    ''' scoped to that company.
    ''' </summary>
    Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    Function ConsultarCategoriasPorModeloRiesgoInterna(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer)
    Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As DsModeloRiesgo
    Sub GuardarModeloRiesgo(ByVal modeloRiesgo As DsModeloRiesgo)
    Function ConsultarAuditoriasPorEntidadAuditada(ByVal idEmpresa As Integer) As DsAuditoria
End Interface
End Namespace
