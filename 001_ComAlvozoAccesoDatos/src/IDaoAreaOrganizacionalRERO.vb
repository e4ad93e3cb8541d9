' Declares the report queries for one company, each keyed by an Integer company id and grouped
' either by organizational area or by geographic zone. Each query comes in pairs: a _Resumen or
' _General form that returns an untyped DataSet, and a _Detalle form that returns the typed
' DsEventoOperativo. The unfiltered pair takes only the company id.
Imports Com.Alvozo.LogicaNegocio

Public Interface IDaoAreaOrganizacionalRERO
    Function ReporteCantidadCuantiaPorAreaOrganizacional_Resumen(ByVal IdEmpresa As Integer) As DataSet
    Function ReporteCantidadCuantiaPorAreaOrganizacional_Detalle(ByVal IdEmpresa As Integer) As DsEventoOperativo
    Function ReporteCantidadCuantiaPorZonaGeografica_Resumen(ByVal IdEmpresa As Integer) As DataSet
    Function ReporteCantidadCuantiaPorZonaGeografica_Detalle(ByVal IdEmpresa As Integer) As DsEventoOperativo

    ''' <summary>
    ''' Range variants add a pair of Decimal bounds, RangoDesde and RangoHasta.
    ''' </summary>
    Function ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_Detalle(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DsEventoOperativo
    ''' <summary>
    ''' Period variants add DateTime bounds, FechaDesde and FechaHasta, in the same pairing.
    ''' </summary>
    Function ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_Detalle(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DsEventoOperativo
    Function ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_General(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DataSet
    Function ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_General(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DataSet
    ''' <summary>
    ''' The zone variants repeat the area variants' parameters and return types.
    ''' </summary>
    Function ReporteCantCuantiaPorZonaPorPeriodoTiempo_Detalle(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DsEventoOperativo
    Function ReporteCantCuantiaPorZonaPorPeriodoTiempo_General(ByVal IdEmpresa As Integer, ByVal FechaDesde As DateTime, ByVal FechaHasta As DateTime) As DataSet
    Function ReporteCantCuantiaPorZonaPorRangoCuantia_Detalle(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DsEventoOperativo
    Function ReporteCantCuantiaPorZonaPorRangoCuantia_General(ByVal IdEmpresa As Integer, ByVal RangoDesde As Decimal, ByVal RangoHasta As Decimal) As DataSet

End Interface
