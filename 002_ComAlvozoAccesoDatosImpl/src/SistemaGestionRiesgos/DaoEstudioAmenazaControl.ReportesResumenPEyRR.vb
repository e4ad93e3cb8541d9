' Builds the protection summary reports for one study, where each row pairs a protection value
' with its PE and RR texts. The rows are grouped by risk category, scenario, organizational area
' and threat in several nestings. Every method gets an IDataBase from LocalizadorAccesoDatos, runs
' one parameterised text SQL statement that uses implicit comma joins, and then either returns the
' filled DataSet or reads its single aggregate cell as an Integer. The ObtenerValorProteccion*
' methods compute ROUND(AVG(...)) for one group cell, filtering by the given ids over join chains
' much like the matching grouped or detail reports. There is no shared state, so the methods can
' be called independently and in any order.
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports System.Data

Namespace SistemaGestionRiesgos
    Partial Public Class DaoEstudioAmenazaControl

        Implements IDaoEstudioAmenazaControl

        ''' <summary>
        ''' Lists every threat of the study under its risk category and scenario, linking them
        ''' through EstudioCategoria, EscenarioCategoria and EstudioAmenazaEscenario. The company
        ''' protection record is matched on cr.idEmpresa. Because every join is inner, a threat that
        ''' has no protection record, or no PE or RR DescripcionModificada row, produces no row. A
        ''' threat reachable through several category or scenario links appears once per link.
        ''' </summary>
        Public Function ReporteResumenPEyRREscenariosAgrupadosPorCategoriasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRREscenariosAgrupadosPorCategoriasDetalle
            ' The service is looked up again on each call, and nothing in these methods keeps it
            ' between calls. Each text column is CONVERT(VARCHAR, valorProteccion) + ' - ' +
            ' texto, so a value of 3 with the text "Media" gives "3 - Media". Under SQL Server's
            ' default concatenation, a NULL texto makes the whole column NULL.
            Dim dataBase As IDataBase
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, e.idEscenario, e.descripcionEscenario, a.idAmenaza, a.descripcionAmenaza, " & _
                "(CONVERT(VARCHAR, pe.valorProteccion)+ ' - ' + dpe.texto) as descripcionPE, " & _
                "(CONVERT(VARCHAR, pe.valorProteccion)+ ' - ' + drr.texto) as descripcionRR " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, EstudioEscenario ee, Escenario e, EstudioAmenazaEscenario eae, EscenarioCategoria esc, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, DescripcionModificada drr, DescripcionModificada dpe, EstudioAmenaza ea,  Amenaza a " & _
            "WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ec.idEstudio = ee.idEstudio AND ee.idEstudioEscenario = eae.idEstudioEscenario AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND pee.idEmpresa = cr.idEmpresa AND ee.idEscenario = e.idEscenario AND esc.idEstudioEscenario = ee.idEstudioEscenario AND esc.idEstudioCategoria = ec.idEstudioCategoria AND eae.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza " & _
            "ORDER BY cr.idCategoriaRiesgo, e.idEscenario, a.idAmenaza  "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' The name must match the @idEstudio placeholder in sentencia. Dim param(0) declares
            ' one element because VB array bounds are upper indices.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' The ORDER BY of category, scenario and threat keeps the rows of each group next to
            ' each other, which lets a report build its nested groups by reading the rows in
            ' sequence.
            Return data

        End Function

        ''' <summary>
        ''' Gives one row per scenario and category pair of the study. Threats are reached through
        ''' RiesgoAmenazaEstudio and RiesgoAmenaza, and the protection record is matched on
        ''' ea.idEmpresa. GROUP BY includes both ids and both descriptions, so each pair yields
        ''' exactly one row holding the averaged protection values.
        ''' </summary>
        Public Function ReporteResumenPEyRRCategoriasAgrupadosPorEscenarios(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRCategoriasAgrupadosPorEscenarios
            Dim dataBase As IDataBase
            ' The vbTab concatenated into the FROM list acts only as whitespace between two table
            ' names. The averages convert to float before AVG: for the values 2, 3 and 3 the
            ' average is 2.667, which ROUND turns into 3. If valorProteccion is an integer column,
            ' SQL Server's AVG without the conversion would truncate that to 2.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT e.idEscenario, e.descripcionEscenario, cr.idCategoriaRiesgo, cr.descripcionCategoria, " & _
                   "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as proteccionExistente, " & _
                   "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as riesgoResidual " & _
            "FROM EstudioEscenario ee, Escenario e, EscenarioCategoria ec, EstudioCategoria ect, EstudioAmenaza ea,  ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  RiesgoAmenazaEstudio rae," & vbTab & _
            "RiesgoAmenaza ra, Amenaza a,  CategoriaRiesgo cr, DescripcionModificada drr, DescripcionModificada dpe " & _
            "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudioEscenario = ec.idEstudioEscenario AND ec.idEstudioCategoria = ect.idEstudioCategoria AND ect.idEstudioCategoria = rae.idEstudioCategoria " & _
                "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND ra.idAmenaza = a.idAmenaza AND a.idAmenaza = ea.idAmenaza " & _
                "AND ra.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ee.idEstudio = ea.idEstudio " & _
                "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pe.idProteccion = pee.idProteccion AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND pee.idEmpresa = ea.idEmpresa " & _
            "GROUP BY e.idEscenario, e.descripcionEscenario, cr.idCategoriaRiesgo, cr.descripcionCategoria " & _
            "ORDER BY e.idEscenario, cr.idCategoriaRiesgo"
            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' Only @idEstudio is bound. Scenarios and categories come out of the grouping, so a
            ' single call covers the whole study.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' Rows come back ordered by scenario and then category, the same order as
            ' ReporteResumenPEyRRCategoriasAgrupadosPorEscenariosDetalle, so the grouped rows and
            ' the detail rows can be walked together.
            Return data
        End Function

        ''' <summary>
        ''' Averages the protection value over every threat linked to one scenario of the study,
        ''' following the RiesgoAmenazaEstudio chain without the description tables. With no text
        ''' joins, protection records lacking PE or RR texts still count here, unlike in the report
        ''' methods.
        ''' </summary>
        Public Function ObtenerValorProteccionEscenario(ByVal idEstudio As Integer, ByVal idEscenario As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionEscenario
            Dim dataBase As IDataBase
            ' Each scalar method opens its own query, so a report that calls it once per group
            ' runs one round trip per group.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) AS descripcionPE " & _
            "FROM EstudioEscenario ee, Escenario e, EscenarioCategoria ec, EstudioCategoria ect, EstudioAmenaza ea,  ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  RiesgoAmenazaEstudio rae," & vbTab & "RiesgoAmenaza ra, Amenaza a,  CategoriaRiesgo cr  " & _
            "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND ee.idEstudioEscenario = ec.idEstudioEscenario AND ec.idEstudioCategoria = ect.idEstudioCategoria AND ect.idEstudioCategoria = rae.idEstudioCategoria " & _
                "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND ra.idAmenaza = a.idAmenaza AND a.idAmenaza = ea.idAmenaza " & _
                "AND ra.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ee.idEstudio = ea.idEstudio " & _
                "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pe.idProteccion = pee.idProteccion AND pee.idEmpresa = ea.idEmpresa"
            'Data
            Dim data As New DataSet
            'Parametros
            Dim param(1) As CmdParameter
            ' Two parameters, so the array is declared with upper bound 1. Binding is by name,
            ' which means the order within the array does not need to follow the order of the
            ' placeholders in the SQL.
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idEscenario", idEscenario)
            ' ExecuteQuery loads the result into data, and its first table holds the single
            ' aggregate row.
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' An aggregate without GROUP BY always returns exactly one row, so Rows(0)(0) exists.
            ' CInt then turns the already rounded float, for example 3.0, into 3.
            Return CInt(data.Tables(0).Rows(0)(0))
        End Function


        ''' <summary>
        ''' The detail counterpart of ReporteResumenPEyRRCategoriasAgrupadosPorEscenarios: it uses
        ''' the same scenario, category and threat join chain, but returns one row per threat with
        ''' the formatted PE and RR texts. The columns start with the three ids followed by the
        ''' three descriptions, a different column order from the category-first detail report.
        ''' </summary>
        Public Function ReporteResumenPEyRRCategoriasAgrupadosPorEscenariosDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRCategoriasAgrupadosPorEscenariosDetalle
            Dim dataBase As IDataBase
            ' The ORDER BY of scenario, category and threat matches the nesting used by the
            ' grouped report and the per-cell averages.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT e.idEscenario, cr.idCategoriaRiesgo, a.idAmenaza, e.descripcionEscenario, cr.descripcionCategoria, a.descripcionAmenaza, " & _
                   "(CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + dpe.texto) as descripcionPE, " & _
                   "(CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + drr.texto) as descripcionRR " & _
            "FROM EstudioEscenario ee, Escenario e, EscenarioCategoria ec, EstudioCategoria ect, EstudioAmenaza ea,  ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  RiesgoAmenazaEstudio rae," & vbTab & "RiesgoAmenaza ra, Amenaza a,  CategoriaRiesgo cr, DescripcionModificada drr, DescripcionModificada dpe " & _
            "WHERE ee.idEstudio = @idEstudio AND ee.idEscenario = e.idEscenario AND ee.idEstudioEscenario = ec.idEstudioEscenario AND ec.idEstudioCategoria = ect.idEstudioCategoria AND ect.idEstudioCategoria = rae.idEstudioCategoria " & _
                    "AND rae.idRiesgoAmenaza = ra.idRiesgoAmenaza AND ra.idAmenaza = a.idAmenaza AND a.idAmenaza = ea.idAmenaza " & _
                    "AND ra.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ee.idEstudio = ea.idEstudio " & _
                    "AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pe.idProteccion = pee.idProteccion AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND pee.idEmpresa = ea.idEmpresa " & _
            "ORDER BY e.idEscenario, cr.idCategoriaRiesgo, a.idAmenaza "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' One parameter fixes the study. Grouping is left to whoever reads the sorted rows.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' Duplicate threat rows are possible whenever a threat is linked to several risks of
            ' the same category.
            Return data
        End Function


        ''' <summary>
        ''' Averages protection for one risk category inside one scenario. It follows the same
        ''' EstudioAmenazaEscenario chain as
        ''' ReporteResumenPEyRREscenariosAgrupadosPorCategoriasDetalle and matches the company on
        ''' cr.idEmpresa. The drr and dpe tables are inner-joined, so only protection records that
        ''' have both PE and RR descriptions take part in the average.
        ''' </summary>
        Public Function ObtenerValorProteccionCategoriaRiesgoEscenario(ByVal idEstudio As Integer, _
                                                                   ByVal idEscenario As Integer, _
                                                                   ByVal IdCategoriaRiesgo As Integer) As Integer _
                                                              Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgoEscenario
            Dim dataBase As IDataBase
            ' The WHERE clause filters ee.idEscenario and ec.idCategoriaRiesgo directly by
            ' parameter, while the remaining conditions link the tables.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) AS descripcionPE " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, EstudioEscenario ee, Escenario e, EstudioAmenazaEscenario eae, EscenarioCategoria esc, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee, DescripcionModificada drr, DescripcionModificada dpe, EstudioAmenaza ea,  Amenaza a " & _
            "WHERE ec.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ec.idCategoriaRiesgo = @idCategoriaRiesgo AND ec.idEstudio = ee.idEstudio AND ee.idEstudioEscenario = eae.idEstudioEscenario AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND pee.idEmpresa = cr.idEmpresa AND esc.idEstudioEscenario = ee.idEstudioEscenario AND esc.idEstudioCategoria = ec.idEstudioCategoria AND eae.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza "
            'Data
            Dim data As New DataSet
            'Parametros
            Dim param(2) As CmdParameter
            ' All three named parameters must be present, because the statement references
            ' @idEstudio, @idEscenario and @idCategoriaRiesgo.
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idEscenario", idEscenario)
            param(2) = New CmdParameter("@idCategoriaRiesgo", IdCategoriaRiesgo)
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' The query has no GROUP BY, so the result always has one row, and the rounded average
            ' in it is converted to Integer.
            Return CInt(data.Tables(0).Rows(0)(0))
        End Function


        ''' <summary>
        ''' Averages protection for one organizational area. Here the protection record comes from
        ''' EscenarioArea (esa.idProteccionEmpresa), so this is a scenario-within-area value rather
        ''' than a per-threat value. The company is matched on ao.idEmpresa.
        ''' </summary>
        Public Function ObtenerValorProteccionArea(ByVal idEstudio As Integer, ByVal idArea As Integer) As Integer Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionArea
            Dim dataBase As IDataBase
            ' Scenarios appear only through EscenarioArea and EstudioEscenario, so an area with no
            ' scenarios assigned has no rows to average.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioArea eao, AreaOrganizacional ao, EscenarioArea esa, EstudioEscenario ee,  Escenario e, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee " & _
            "WHERE  eao.idEstudio = @idEstudio AND eao.idArea = @idArea AND eao.idArea = ao.idArea AND eao.idEstudioArea = esa.idEstudioArea AND esa.idEstudioEscenario = ee.idEstudioEscenario AND ee.idEscenario = e.idEscenario AND esa.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa"

            'Data
            Dim data As New DataSet

            'Parametros
            Dim param(1) As CmdParameter
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idArea", idArea)

            ' The values 1, 2 and 4 average to 2.333 and round to 2, and the DBNull check comes
            ' after that.
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)
            ' Same single-row rule: with no matching rows the value is DBNull, returned as 0.
            Dim valor As Object = data.Tables(0).Rows(0)(0)
            If IsDBNull(valor) Then Return 0
            Return CInt(valor)
        End Function

        ''' <summary>
        ''' Lists each area of the study with its scenarios and the texts of the scenario-level
        ''' protection record from EscenarioArea. Unlike the category reports, descripcionRR comes
        ''' before descripcionPE in the column order, so any code that reads the columns by position
        ''' has to follow this order.
        ''' </summary>
        Public Function ReporteResumenPEyRREscenariosAgrupadosPorAreas(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRREscenariosAgrupadosPorAreas
            Dim dataBase As IDataBase
            ' Rows are ordered by area and then scenario, which is the grouping expected by
            ' ObtenerValorProteccionArea and ObtenerValorProteccionAreaEscenario.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ao.idArea, ao.nombreArea, e.idEscenario, e.descripcionEscenario, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + drr.texto) as descripcionRR, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) as descripcionPE " & _
            "FROM EstudioArea eao, AreaOrganizacional ao, EscenarioArea esa, EstudioEscenario ee,  Escenario e, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  DescripcionModificada drr, DescripcionModificada dpe " & _
            "WHERE eao.idEstudio = @idEstudio AND eao.idArea = ao.idArea AND eao.idEstudioArea = esa.idEstudioArea AND esa.idEstudioEscenario = ee.idEstudioEscenario AND ee.idEscenario = e.idEscenario AND esa.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion " & _
            "ORDER BY ao.idArea, e.idEscenario "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' A single study id drives the whole report.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' A scenario linked to an area through several EscenarioArea rows appears once per
            ' link.
            Return data
        End Function


        ''' <summary>
        ''' Averages protection for one scenario inside one area, this time using per-threat records
        ''' (ea.idProteccionEmpresa). A threat counts only when it is linked to the area through
        ''' EstudioAmenazaArea and to that same area's scenario through EstudioAmenazaEscenario. The
        ''' condition eae.idEstudioEscenario = esa.idEstudioEscenario enforces the second link.
        ''' </summary>
        Public Function ObtenerValorProteccionAreaEscenario(ByVal idEstudio As Integer, _
                                                        ByVal idEscenario As Integer, _
                                                        ByVal idArea As Integer) As Integer _
                                                    Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionAreaEscenario
            Dim dataBase As IDataBase
            ' Escenario e is named in FROM without a condition on e.idEscenario. The filter on
            ' ee.idEscenario is what selects the scenario.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioArea eao, AreaOrganizacional ao, EscenarioArea esa, EstudioEscenario ee,  Escenario e, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  EstudioAmenazaArea eaa, EstudioAmenaza ea, Amenaza a, EstudioAmenazaEscenario eae " & _
            "WHERE eao.idEstudio = @idEstudio AND ee.idEscenario = @idEscenario AND eao.idArea = ao.idArea AND eao.idArea = @idArea AND eao.idEstudioArea = esa.idEstudioArea AND esa.idEstudioEscenario = ee.idEstudioEscenario AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND eao.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza AND eae.idEstudioAmenaza = eaa.idEstudioAmenaza AND eae.idEstudioEscenario = esa.idEstudioEscenario "
            'Data
            Dim data As New DataSet
            'Parametros
            Dim param(2) As CmdParameter
            ' The parameters are bound by name, so their order here differs freely from the
            ' method's argument order.
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idEscenario", idEscenario)
            param(2) = New CmdParameter("@idArea", idArea)
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' The one-row aggregate rule gives a single rounded value, which is returned as
            ' Integer.
            Return CInt(data.Tables(0).Rows(0)(0))
        End Function

        ''' <summary>
        ''' The detail rows for the area and scenario view: one row per threat linked to both the
        ''' area and that scenario, using the same join chain as ObtenerValorProteccionAreaEscenario
        ''' plus the PE and RR texts. Rows are sorted by area, scenario and threat.
        ''' </summary>
        Public Function ReporteResumenPEyRREscenariosAgrupadosPorAreasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRREscenariosAgrupadosPorAreasDetalle
            Dim dataBase As IDataBase
            ' Here the protection record comes from EstudioAmenaza, not from EscenarioArea, so
            ' these texts can differ from the scenario-level texts in
            ' ReporteResumenPEyRREscenariosAgrupadosPorAreas.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ao.idArea, ao.nombreArea, e.idEscenario, e.descripcionEscenario, a.idAmenaza, a.descripcionAmenaza, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + drr.texto) as descripcionRR, (CONVERT(VARCHAR, pe.valorProteccion) + ' - ' + dpe.texto) as descripcionPE " & _
            "FROM EstudioArea eao, AreaOrganizacional ao, EscenarioArea esa, EstudioEscenario ee,  Escenario e, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  DescripcionModificada drr, DescripcionModificada dpe, " & _
            " EstudioAmenazaArea eaa, EstudioAmenaza ea, Amenaza a, EstudioAmenazaEscenario eae " & _
            " WHERE eao.idEstudio = @idEstudio AND eao.idArea = ao.idArea AND eao.idEstudioArea = esa.idEstudioArea AND esa.idEstudioEscenario = ee.idEstudioEscenario AND ee.idEscenario = e.idEscenario AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND eao.idEstudioArea = eaa.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idAmenaza = a.idAmenaza AND eae.idEstudioAmenaza = eaa.idEstudioAmenaza AND eae.idEstudioEscenario = esa.idEstudioEscenario " & _
            "ORDER BY ao.idArea, e.idEscenario, a.idAmenaza "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' One parameter fixes the study.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' A threat linked to several scenarios of the same area produces one row for each
            ' scenario.
            Return data
        End Function

        ''' <summary>
        ''' Averages protection for one risk category across all areas assigned to it through
        ''' AreaCategoria and all the threats of those areas. The company is matched on
        ''' ao.idEmpresa. The vbTab after SELECT acts only as whitespace.
        ''' </summary>
        Public Function ObtenerValorProteccionCategoriaRiesgoArea(ByVal idEstudio As Integer, _
                                                          ByVal idCategoriaRiesgo As Integer) As Integer _
                                                      Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgoArea
            Dim dataBase As IDataBase
            ' No description tables are joined, so protection records that lack PE or RR texts
            ' still count here.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT" & vbTab & "ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee " & _
            " WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = @idCategoriaRiesgo AND ec.idEstudioCategoria = ac.idEstudioCategoria AND ac.idEstudioArea = eao.idEstudioArea AND eao.idArea = ao.idArea AND eaa.idEstudioArea = eao.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa"

            'Data
            Dim data As New DataSet
            'Parametros
            Dim param(1) As CmdParameter
            ' The parameters are @idEstudio and @idCategoriaRiesgo, and both appear in the WHERE
            ' clause.
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idCategoriaRiesgo", idCategoriaRiesgo)

            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)
            ' The aggregate always returns one row, so the first cell of the first table holds the
            ' rounded average.
            Return CInt(data.Tables(0).Rows(0)(0))
        End Function

        ''' <summary>
        ''' Gives one row per category and area pair of the study, averaging the protection of the
        ''' threats linked to that area. The inner joins to drr and dpe remove protection records
        ''' that lack either description before the average is taken.
        ''' </summary>
        Public Function ReporteResumenPEyRRAreasAgrupadasPorCategorias(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRAreasAgrupadasPorCategorias
            Dim dataBase As IDataBase
            ' The GROUP BY covers the ids and the names, so each category and area pair gives one
            ' row, ordered by category and then area.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, ao.idArea, ao.nombreArea, ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE, ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionRR " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  DescripcionModificada drr, DescripcionModificada dpe " & _
            "WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ec.idEstudioCategoria = ac.idEstudioCategoria AND ac.idEstudioArea = eao.idEstudioArea AND eao.idArea = ao.idArea AND eaa.idEstudioArea = eao.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion " & _
            "GROUP BY cr.idCategoriaRiesgo, cr.descripcionCategoria, ao.idArea, ao.nombreArea " & _
            "ORDER BY cr.idCategoriaRiesgo, ao.idArea "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' Only the study is bound, and the categories and areas come from the grouping.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' The averages in this DataSet use the same joins as
            ' ReporteResumenPEyRRAreasAgrupadasPorCategoriasDetalle, so a group's value summarizes
            ' exactly the detail rows listed under it.
            Return data
        End Function

        ''' <summary>
        ''' Averages protection for one category and one area. It filters only by study, area and
        ''' category, and it requires the same description rows as the grouped report, so its result
        ''' matches that report's cell for the same pair.
        ''' </summary>
        Public Function ObtenerValorProteccionCategoriaRiesgoEscenarioArea(ByVal idEstudio As Integer, _
                                                                   ByVal idArea As Integer, _
                                                                   ByVal IdCategoriaRiesgo As Integer) As Integer _
                                                              Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ObtenerValorProteccionCategoriaRiesgoEscenarioArea
            Dim dataBase As IDataBase
            ' The area is filtered twice, once by linking eao to ao and once by the @idArea
            ' parameter, and the category is filtered the same way through ec.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT ROUND(AVG(CONVERT(float,pe.valorProteccion)),0) as descripcionPE " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  DescripcionModificada drr, DescripcionModificada dpe,  Amenaza a " & _
            "WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ec.idCategoriaRiesgo = @idCategoriaRiesgo AND ec.idEstudioCategoria = ac.idEstudioCategoria AND ac.idEstudioArea = eao.idEstudioArea AND eao.idArea = ao.idArea AND eao.idArea = @idArea AND eaa.idEstudioArea = eao.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND ea.idAmenaza = a.idAmenaza "
            'Data
            Dim data As New DataSet
            'Parametros
            Dim param(2) As CmdParameter
            ' The arguments arrive as study, area and category. Each is bound to its own named
            ' placeholder.
            param(0) = New CmdParameter("@idEstudio", idEstudio)
            param(1) = New CmdParameter("@idArea", idArea)
            param(2) = New CmdParameter("@idCategoriaRiesgo", IdCategoriaRiesgo)
            ' The one aggregate row is read right after the query runs.
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' Same single-row rule: with no matching rows the value is DBNull, returned as 0.
            Dim valor As Object = data.Tables(0).Rows(0)(0)
            If IsDBNull(valor) Then Return 0
            Return CInt(valor)
        End Function

        ''' <summary>
        ''' The detail rows behind ReporteResumenPEyRRAreasAgrupadasPorCategorias: one row per
        ''' threat of each area within each category, carrying the formatted PE and RR texts. Rows
        ''' are sorted by category, area and threat so they nest under the grouped rows.
        ''' </summary>
        Public Function ReporteResumenPEyRRAreasAgrupadasPorCategoriasDetalle(ByVal IdEstudio As Integer) As System.Data.DataSet Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl.ReporteResumenPEyRRAreasAgrupadasPorCategoriasDetalle
            Dim dataBase As IDataBase
            ' The same join chain as the grouped category and area report, with Amenaza added to
            ' supply the threat names.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            'sentencia
            Dim sentencia As String = "SELECT cr.idCategoriaRiesgo, cr.descripcionCategoria, ao.idArea, ao.nombreArea, a.idAmenaza, a.descripcionAmenaza, " & _
                "(CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + dpe.texto) as descripcionPE, (CONVERT(VARCHAR,pe.valorProteccion)+ ' - ' + drr.texto) as descripcionRR " & _
            "FROM EstudioCategoria ec, CategoriaRiesgo cr, AreaCategoria ac, EstudioArea eao, AreaOrganizacional ao, EstudioAmenazaArea eaa, EstudioAmenaza ea, ProtExistenteRiesgoResidual pe, ProtExistenteRiesgoResidualEmpresa pee,  DescripcionModificada drr, DescripcionModificada dpe,  Amenaza a " & _
            "WHERE ec.idEstudio = @idEstudio AND ec.idCategoriaRiesgo = cr.idCategoriaRiesgo AND ec.idEstudioCategoria = ac.idEstudioCategoria AND ac.idEstudioArea = eao.idEstudioArea AND eao.idArea = ao.idArea AND eaa.idEstudioArea = eao.idEstudioArea AND eaa.idEstudioAmenaza = ea.idEstudioAmenaza AND ea.idProteccionEmpresa = pee.idProteccionEmpresa AND pee.idProteccion = pe.idProteccion AND pee.idEmpresa = ao.idEmpresa AND pee.idDescripcionRR = drr.idDescripcion AND pee.idDescripcionPE = dpe.idDescripcion AND ea.idAmenaza = a.idAmenaza " & _
            "ORDER BY cr.idCategoriaRiesgo, ao.idArea, a.idAmenaza "

            'data
            Dim data As New DataSet

            'parametros
            Dim param(0) As CmdParameter
            ' One parameter fixes the study.
            param(0) = New CmdParameter("@idEstudio", IdEstudio)

            'consulta
            dataBase.ExecuteQuery(data, sentencia, CommandType.Text, param)

            ' The categories, areas and threats are not filtered here, so a single DataSet covers
            ' the whole study.
            Return data
        End Function
    End Class

End Namespace
