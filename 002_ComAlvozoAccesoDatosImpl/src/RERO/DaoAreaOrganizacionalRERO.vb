' Builds reports of operational-loss events for one company, grouped by organizational area or by
' geographic zone, optionally narrowed to a start-date window or to a range of legal-currency
' amounts. Each method gets the shared database service from LocalizadorAccesoDatos, runs one
' parameterized text query through it and returns the rows. Summary methods (_Resumen and
' _General) return a plain DataSet with one row per area or zone, holding an event count and an
' amount total. Detail methods copy per-event rows into the typed DsEventoOperativo. No state is
' kept between calls, so the methods can run in any order.
Imports Com.Alvozo.AccesoDatos
Imports IDaoAreaOrganizacionalRERO = Com.Alvozo.AccesoDatos.IDaoAreaOrganizacionalRERO
Imports Com.Alvozo.LogicaNegocio

Namespace RERO
''' <summary>
''' Every query filters on eo.idEmpresa and on eo.inactivo IS NULL, so events whose inactivo column
''' holds any value never appear in a count, a total or a detail row. Joins are written as comma
''' lists with equality conditions, which act as inner joins: an event with no matching row in any
''' joined table is dropped without error.
''' </summary>
Public Class DaoAreaOrganizacionalRERO

    Implements Com.Alvozo.AccesoDatos.IDaoAreaOrganizacionalRERO
    ''' <summary>
    ''' Counts and totals events per area across all dates and amounts. An area appears only if it
    ''' has at least one matching event, because the inner join leaves no row for an area without
    ''' events. COUNT(eo.idEventoOperativo) counts non-null ids. SUM skips null amounts and yields
    ''' NULL for an area whose amounts are all null.
    ''' </summary>
    Public Function ReporteCantidadCuantiaPorAreaOrganizacional_Resumen(ByVal IdEmpresa As Integer) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantidadCuantiaPorAreaOrganizacional_Resumen
        ' CType raises InvalidCastException if the located service does not implement IDataBase.
        ' Every method here starts with the same lookup.
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT ao.idArea, ao.nombreArea," & _
                     "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                     "0.1 as porcentajeCantidad, " & _
                     "SUM( eo.cuantiaMonedaLegal) AS totalCuantia , " & _
                     "0.1 as porcentajeCuantia " & _
                     "FROM AreaOrganizacional ao, EventoOperativo eo  " & _
                     "WHERE(ao.idArea = eo.idArea) AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "GROUP BY  ao.idArea, ao.nombreArea " & _
                     "ORDER BY ao.idArea"
        Dim ds As New DataSet()
        ' params(0) declares a one-element array. The name given to CmdParameter has to match the
        ' placeholder in the query text.
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        ' ExecuteQuery fills ds, and the method returns whatever tables that call adds, with no
        ' further shaping.
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds

    End Function

    ''' <summary>
    ''' Lists every active event of the company with its area, office, zone, currency, line, risk
    ''' category and loss type, ordered by area and then by office.
    ''' </summary>
    Public Function ReporteCantidadCuantiaPorAreaOrganizacional_Detalle(ByVal IdEmpresa As Integer) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantidadCuantiaPorAreaOrganizacional_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        ' Unlike the summary, this query needs a match in all eight tables, including
        ' ZonaGeografica, which it reaches through o.idZona.
        Dim query As String = "SELECT ao.idArea, ao.nombreArea, o.idOficina, o.nombreOficina, o.creadaPorUsuario, zg.nombreZona, " & _
                     "eo.idEventoOperativo, eo.descripcionEvento, eo.fechaInicio, eo.fechaFin, " & _
                     "eo.fechaDescubrimiento, eo.fechaContabilizacion, d.nombreDivisa, " & _
                     "eo.cuantiaMonedaExtranjera, eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, " & _
                     "eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea,cr.descripcionCategoria ," & _
                     "tp.idTipoPerdida, tp.descripcionTipo " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE cr.idCategoriaRiesgo = eo.idCategoriaRiesgo AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "ORDER BY ao.idArea, o.idOficina"
        Dim ds As New DataSet()
        ' The raw DataSet only stages the rows; callers receive the typed dataset.
        Dim eventoOperativoBs As New DsEventoOperativo()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        ' ds.Tables(0) requires ExecuteQuery to have added at least one table. Merge copies the
        ' rows into the typed table, matching columns by name. Under the default schema action,
        ' query columns that TblEventoOperativo lacks are added to it rather than discarded.
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
        
    End Function

    ''' <summary>
    ''' Groups by zone and reaches the zone through Oficina, so an event counts toward the zone of
    ''' its office. An event whose office or zone has no matching row is left out. Example: three
    ''' active events spread over two offices of zone 4 give one row for zone 4 with cantidadEventos
    ''' 3.
    ''' </summary>
    Public Function ReporteCantidadCuantiaPorZonaGeografica_Resumen(ByVal IdEmpresa As Integer) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantidadCuantiaPorZonaGeografica_Resumen
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT zg.idZona, zg.nombreZona," & _
                     "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                     "0.1 as porcentajeCantidad, " & _
                     "SUM( eo.cuantiaMonedaLegal) AS totalCuantia , " & _
                     "0.1 as porcentajeCuantia " & _
                     "FROM ZonaGeografica zg, Oficina o, EventoOperativo eo  " & _
                     "WHERE(o.idOficina = eo.idOficina) AND o.idZona = zg.idZona AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "GROUP BY  zg.idZona, zg.nombreZona " & _
                     "ORDER BY zg.idZona"
        Dim ds As New DataSet()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds
    End Function

    ''' <summary>
    ''' Zone-level detail with the same event columns as the area detail, plus the area and office
    ''' names at the end. It orders by zone only, so rows inside one zone come back in whatever
    ''' order the database chooses.
    ''' </summary>
    Public Function ReporteCantidadCuantiaPorZonaGeografica_Detalle(ByVal IdEmpresa As Integer) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantidadCuantiaPorZonaGeografica_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        ' idArea and idOficina are not selected here, unlike in the area detail queries, and the
        ' column list starts with the zone.
        Dim query As String = "SELECT  zg.idZona, zg.nombreZona , " & _
                     "eo.idEventoOperativo, eo.descripcionEvento, eo.fechaInicio, eo.fechaFin, " & _
                     "eo.fechaDescubrimiento, eo.fechaContabilizacion, d.nombreDivisa, " & _
                     "eo.cuantiaMonedaExtranjera, eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, " & _
                     "eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea,cr.descripcionCategoria ," & _
                     "tp.idTipoPerdida, tp.descripcionTipo, ao.nombreArea, o.nombreOficina, o.creadaPorUsuario " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE(cr.idCategoriaRiesgo = eo.idCategoriaRiesgo) AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "ORDER BY zg.idZona"
        Dim ds As New DataSet()
        Dim eventoOperativoBs As New DsEventoOperativo()
        Dim params(0) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
    End Function

    ''' <summary>
    ''' Area detail limited by event start date. BETWEEN includes both ends. If fechaInicio stores a
    ''' time of day, a FechaHasta at midnight drops events later that same day; an event starting at
    ''' 10:00 on the last day falls outside. A FechaDesde later than FechaHasta returns no rows
    ''' rather than an error.
    ''' </summary>
    Public Function ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_Detalle(ByVal IdEmpresa As Integer, _
                                                                                    ByVal FechaDesde As Date, _
                                                                                    ByVal FechaHasta As Date) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        ' Apart from the added fechaInicio condition and its two parameters, this text is the same
        ' as in the unfiltered area detail; change both together to keep the reports aligned.
        Dim query As String = "SELECT ao.idArea, ao.nombreArea, o.idOficina, o.nombreOficina, o.creadaPorUsuario, " & _
                     "zg.nombreZona, eo.idEventoOperativo, eo.descripcionEvento, eo.fechaInicio, eo.fechaFin, " & _
                     "eo.fechaDescubrimiento, eo.fechaContabilizacion, d.nombreDivisa, " & _
                     "eo.cuantiaMonedaExtranjera, eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, " & _
                     "eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea, cr.descripcionCategoria, " & _
                     "tp.idTipoPerdida, tp.descripcionTipo " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE cr.idCategoriaRiesgo = eo.idCategoriaRiesgo AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.fechaInicio BETWEEN @FechaDesde AND @FechaHasta " & _
                     "ORDER BY ao.idArea, o.idOficina"
        Dim ds As New DataSet()
        Dim eventoOperativoBs As New DsEventoOperativo()
        ' params(2) declares three elements, indexes 0 to 2, one for each placeholder in the
        ' query.
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@FechaDesde", FechaDesde)
        params(2) = New CmdParameter("@FechaHasta", FechaHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
    End Function

    ''' <summary>
    ''' Area detail limited to a range of legal-currency amounts. With RangoDesde 100 and RangoHasta
    ''' 500, amounts of 100 and 500 are kept and 500.01 is dropped. Events whose cuantiaMonedaLegal
    ''' is null never satisfy BETWEEN and are dropped too. Foreign-currency and recovered amounts
    ''' are ignored.
    ''' </summary>
    Public Function ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_Detalle(ByVal IdEmpresa As Integer, _
                                                                                   ByVal RangoDesde As Decimal, _
                                                                                   ByVal RangoHasta As Decimal) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        ' Apart from the amount condition and its two parameters, this text is the same as in the
        ' unfiltered area detail.
        Dim query As String = "SELECT ao.idArea, ao.nombreArea, o.idOficina, o.nombreOficina, " & _
                     "o.creadaPorUsuario, zg.nombreZona, eo.idEventoOperativo, eo.descripcionEvento, " & _
                     "eo.fechaInicio, eo.fechaFin, eo.fechaDescubrimiento, " & _
                     "eo.fechaContabilizacion, d.nombreDivisa, eo.cuantiaMonedaExtranjera, " & _
                     "eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea, " & _
                     "cr.descripcionCategoria, tp.idTipoPerdida, tp.descripcionTipo " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE cr.idCategoriaRiesgo = eo.idCategoriaRiesgo AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @idEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.cuantiaMonedaLegal BETWEEN @RangoDesde AND @RangoHasta " & _
                     "ORDER BY ao.idArea, o.idOficina"
        Dim ds As New DataSet()
        Dim eventoOperativoBs As New DsEventoOperativo()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@RangoDesde", RangoDesde)
        params(2) = New CmdParameter("@RangoHasta", RangoHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
    End Function

    ''' <summary>
    ''' Per-area summary over the same inclusive start-date window as
    ''' ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_Detalle. For a given window, its
    ''' counts match the detail rows only when every event also has matching currency, office, zone,
    ''' line, category and loss-type rows.
    ''' </summary>
    Public Function ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_General(ByVal IdEmpresa As Integer, _
                                                                                    ByVal FechaDesde As Date, _
                                                                                    ByVal FechaHasta As Date) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorAreaOrganizacionalPorPeriodoTiempo_General
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT ao.idArea, ao.nombreArea," & _
                     "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                     "0.1 as porcentajeCantidad, " & _
                     "SUM(eo.cuantiaMonedaLegal) AS totalCuantia, " & _
                     "0.1 as porcentajeCuantia " & _
                     "FROM AreaOrganizacional ao, EventoOperativo eo " & _
                     "WHERE ao.idArea = eo.idArea AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.fechaInicio BETWEEN @FechaDesde AND @FechaHasta " & _
                     "GROUP BY  ao.idArea, ao.nombreArea " & _
                     "ORDER BY ao.idArea"
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@FechaDesde", FechaDesde)
        params(2) = New CmdParameter("@FechaHasta", FechaHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds
    End Function

    ''' <summary>
    ''' Per-area summary over an amount range. The filter is on the same column that is summed, so
    ''' each totalCuantia lies between cantidadEventos times RangoDesde and cantidadEventos times
    ''' RangoHasta. Example: events of 200 and 300 in a range of 100 to 500 give cantidadEventos 2
    ''' and totalCuantia 500.
    ''' </summary>
    Public Function ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_General(ByVal IdEmpresa As Integer, _
                                                                                   ByVal RangoDesde As Decimal, _
                                                                                   ByVal RangoHasta As Decimal) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorAreaOrganizacionalPorRangoCuantia_General
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT ao.idArea, ao.nombreArea, " & _
                     "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                     "0.1 as porcentajeCantidad, " & _
                     "SUM( eo.cuantiaMonedaLegal) AS totalCuantia, " & _
                     "0.1 as porcentajeCuantia " & _
                     "FROM AreaOrganizacional ao, EventoOperativo eo " & _
                     "WHERE ao.idArea = eo.idArea AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.cuantiaMonedaLegal BETWEEN @RangoDesde AND @RangoHasta " & _
                     "GROUP BY  ao.idArea, ao.nombreArea " & _
                     "ORDER BY ao.idArea"
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@RangoDesde", RangoDesde)
        params(2) = New CmdParameter("@RangoHasta", RangoHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds
    End Function

    ''' <summary>
    ''' Zone detail over a start-date window. It combines the zone column layout of
    ''' ReporteCantidadCuantiaPorZonaGeografica_Detalle with the inclusive fechaInicio filter of the
    ''' area variants.
    ''' </summary>
    Public Function ReporteCantCuantiaPorZonaPorPeriodoTiempo_Detalle(ByVal IdEmpresa As Integer, _
                                                                      ByVal FechaDesde As Date, _
                                                                      ByVal FechaHasta As Date) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorZonaPorPeriodoTiempo_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT  zg.idZona, zg.nombreZona , " & _
                     "eo.idEventoOperativo, eo.descripcionEvento, eo.fechaInicio, eo.fechaFin, " & _
                     "eo.fechaDescubrimiento, eo.fechaContabilizacion, d.nombreDivisa, " & _
                     "eo.cuantiaMonedaExtranjera, eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, " & _
                     "eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea,cr.descripcionCategoria ," & _
                     "tp.idTipoPerdida, tp.descripcionTipo, ao.nombreArea, o.nombreOficina, o.creadaPorUsuario " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE(cr.idCategoriaRiesgo = eo.idCategoriaRiesgo) AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.fechaInicio BETWEEN @FechaDesde AND @FechaHasta " & _
                     "ORDER BY zg.idZona"
        ' The same staging pattern as the other detail methods: fill a plain DataSet, then merge
        ' its first table into the typed one.
        Dim ds As New DataSet()
        Dim eventoOperativoBs As New DsEventoOperativo()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@FechaDesde", FechaDesde)
        params(2) = New CmdParameter("@FechaHasta", FechaHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
    End Function

    ''' <summary>
    ''' Zone summary over a start-date window. The zone comes from the office's current idZona at
    ''' query time, so moving an office to another zone changes where its past events are counted on
    ''' every later run.
    ''' </summary>
    Public Function ReporteCantCuantiaPorZonaPorPeriodoTiempo_General(ByVal IdEmpresa As Integer, _
                                                                      ByVal FechaDesde As Date, _
                                                                      ByVal FechaHasta As Date) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorZonaPorPeriodoTiempo_General
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT zg.idZona, zg.nombreZona," & _
                      "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                      "0.1 as porcentajeCantidad, " & _
                      "SUM( eo.cuantiaMonedaLegal) AS totalCuantia , " & _
                      "0.1 as porcentajeCuantia " & _
                      "FROM ZonaGeografica zg, Oficina o, EventoOperativo eo " & _
                      "WHERE(o.idOficina = eo.idOficina) AND o.idZona = zg.idZona AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                      "AND eo.fechaInicio BETWEEN @FechaDesde AND @FechaHasta " & _
                      "GROUP BY  zg.idZona, zg.nombreZona " & _
                      "ORDER BY zg.idZona"
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@FechaDesde", FechaDesde)
        params(2) = New CmdParameter("@FechaHasta", FechaHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds
    End Function

    ''' <summary>
    ''' Zone detail over an inclusive range of legal-currency amounts. Rows with a null amount are
    ''' excluded, and rows inside one zone have no guaranteed order.
    ''' </summary>
    Public Function ReporteCantCuantiaPorZonaPorRangoCuantia_Detalle(ByVal IdEmpresa As Integer, _
                                                                     ByVal RangoDesde As Decimal, _
                                                                     ByVal RangoHasta As Decimal) As DsEventoOperativo Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorZonaPorRangoCuantia_Detalle
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT  zg.idZona, zg.nombreZona , " & _
                     "eo.idEventoOperativo, eo.descripcionEvento, eo.fechaInicio, eo.fechaFin, " & _
                     "eo.fechaDescubrimiento, eo.fechaContabilizacion, d.nombreDivisa, " & _
                     "eo.cuantiaMonedaExtranjera, eo.cuantiaMonedaLegal, eo.cuantiaRecuperada, " & _
                     "eo.cuantiaRecuperadaPorSeguro,lo.nombreLinea,cr.descripcionCategoria ," & _
                     "tp.idTipoPerdida, tp.descripcionTipo, ao.nombreArea, o.nombreOficina, o.creadaPorUsuario " & _
                     "FROM CategoriaRiesgo cr, EventoOperativo eo, Divisa d, TipoPerdida tp,Areaorganizacional ao, Oficina o, ZonaGeografica zg,LineaOperativa lo " & _
                     "WHERE(cr.idCategoriaRiesgo = eo.idCategoriaRiesgo) AND eo.idDivisa = d.idDivisa " & _
                     "AND eo.idTipoPerdida = tp.idTipoPerdida AND eo.idLineaOperativa= lo.idLineaOperativa " & _
                     "AND eo.idArea = ao.idArea AND  eo.idOficina = o.idOficina AND o.idZona= zg.idZona AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                     "AND eo.cuantiaMonedaLegal BETWEEN @RangoDesde AND @RangoHasta " & _
                     "ORDER BY zg.idZona"
        Dim ds As New DataSet()
        Dim eventoOperativoBs As New DsEventoOperativo()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@RangoDesde", RangoDesde)
        params(2) = New CmdParameter("@RangoHasta", RangoHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        eventoOperativoBs.TblEventoOperativo.Merge(ds.Tables(0))
        Return eventoOperativoBs
    End Function

    ''' <summary>
    ''' Zone summary over the amount range. The filter narrows the events before grouping, so a zone
    ''' whose events all fall outside the range produces no row, not a zero row. A RangoDesde
    ''' greater than RangoHasta yields an empty table.
    ''' </summary>
    Public Function ReporteCantCuantiaPorZonaPorRangoCuantia_General(ByVal IdEmpresa As Integer, _
                                                                     ByVal RangoDesde As Decimal, _
                                                                     ByVal RangoHasta As Decimal) As System.Data.DataSet Implements AccesoDatos.IDaoAreaOrganizacionalRERO.ReporteCantCuantiaPorZonaPorRangoCuantia_General
        Dim dataBase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Dim query As String = "SELECT zg.idZona, zg.nombreZona," & _
                      "COUNT (eo.idEventoOperativo) AS cantidadEventos, " & _
                      "0.1 as porcentajeCantidad, " & _
                      "SUM( eo.cuantiaMonedaLegal) AS totalCuantia , " & _
                      "0.1 as porcentajeCuantia " & _
                      "FROM ZonaGeografica zg, Oficina o, EventoOperativo eo " & _
                      "WHERE(o.idOficina = eo.idOficina) AND o.idZona = zg.idZona AND eo.idEmpresa = @IdEmpresa AND eo.inactivo IS NULL " & _
                      "AND eo.cuantiaMonedaLegal BETWEEN @RangoDesde AND @RangoHasta " & _
                      "GROUP BY  zg.idZona, zg.nombreZona " & _
                      "ORDER BY zg.idZona"
        Dim ds As New DataSet()
        Dim params(2) As CmdParameter
        params(0) = New CmdParameter("@idEmpresa", IdEmpresa)
        params(1) = New CmdParameter("@RangoDesde", RangoDesde)
        params(2) = New CmdParameter("@RangoHasta", RangoHasta)
        dataBase.ExecuteQuery(ds, query, CommandType.Text, params)
        Return ds
    End Function


End Class
End Namespace
