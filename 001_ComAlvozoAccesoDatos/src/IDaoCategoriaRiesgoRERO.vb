' Declares report queries by risk category for one company, following the same pattern: DataSet
' summaries or general results, DsEventoOperativo details, and optional Decimal or DateTime
' bounds.
Imports Com.Alvozo.LogicaNegocio

Public Interface IDaoCategoriaRiesgoRERO
    Function ReporteCantidadCuantiaPorCategoriasRiesgo_Resumen(ByVal IdEmpresa As Integer) As DataSet
    Function ReporteCantidadCuantiaPorCategoriasRiesgo_Detalle(ByVal IdEmpresa As Integer) As DsEventoOperativo
    ''' <summary>
    ''' Unlike the other reports, this one has no detail counterpart and takes only the company id.
    ''' </summary>
    Function ReporteUtilizacionDeProvisionPorCategoriaRiesgo(ByVal IdEmpresa As Integer) As DataSet
    Function ReporteCantCuantiaPorCategoriaPorPeriodoTiempo_Detalle(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DsEventoOperativo
    Function ReporteCantCuantiaPorCategoriaPorPeriodoTiempo_General(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DataSet
    Function ReporteCantCuantiaPorCategoriaPorRangoCuantia_Detalle(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DsEventoOperativo
    Function ReporteCantCuantiaPorCategoriaPorRangoCuantia_General(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DataSet
    ''' <summary>
    ''' This returns category data as DsCategoriaRiesgo rather than event data.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAEventosDeEmpresa(ByVal idEmpresa As Integer) As DsCategoriaRiesgo
End Interface
