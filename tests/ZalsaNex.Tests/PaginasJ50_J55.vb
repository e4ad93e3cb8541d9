Imports Xunit
Imports System.Text.RegularExpressions
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

' Audits of J50-J55 worked through their pages: an audit of company 1 whose stages 5 and 6 are done.
Friend NotInheritable Class Sustantivas
    ''' <summary>
    ''' The constructor is private, so the class is never instantiated and only its shared helpers
    ''' are used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>The naming container (ctl02 for the first) of the data row of the grid that holds the text.</summary>
    Public Shared Function Fila(ByVal b As Navegador, ByVal grid As String, ByVal texto As String) As String
        ' FindIndex looks for the first row of the grid that contains the text, counting the
        ' header row as index 0, and returns -1 when no row matches.
        Dim i = b.Filas(grid).FindIndex(Function(f) f.Contains(texto))
        ' Index 0 is the header row, which the tests skip with Skip(1), so a real match is 1 or
        ' more; a -1 from a missing text also fails here, and the message names the grid and the
        ' page address.
        Assert.True(i > 0, texto & " is not in " & grid & " on " & b.Url.ToString())
        ' Data rows of a GridView are numbered from ctl02 because ctl01 is the header, so row
        ' index i becomes ctl(i + 1), padded to two digits: index 1 gives "grid$ctl02" and index
        ' 10 gives "grid$ctl11".
        Return grid & "$ctl" & (i + 1).ToString("00")
    End Function

    ''' <summary>
    ''' An audit (base + 1, stages 5 and 6 done, its menu done up to the given option) of the areas base + 1
    ''' "Cartera" (by offices: base + 1 "Oficina Norte" and base + 2 "Oficina Sur" of zone base + 1 "Norte") and
    ''' base + 2 "Tesoreria", whose threats go to substantive tests: base + 1 "Saldos alterados" (risk 4,
    ''' protection 3) in Cartera and scenario base + 1 "Tesoreria", base + 2 "Pagos sin soporte" (risk 3,
    ''' protection 4) in Tesoreria, and the critical figures base + 1 "Saldo de cartera" and base + 2 "Pagos del mes".
    ''' </summary>
    Public Shared Sub NuevaAuditoria(ByVal baseId As Integer, ByVal hasta As String)
        ' The audit id and the first id of every seeded row are both base + 1, so each test owns
        ' its own id range (base 150000 gives audit 150001, areas 150001 and 150002).
        Dim estudio As Integer = baseId + 1, id As Integer = baseId + 1
        ' This subquery text selects the checklist ids of the audit's sites through @p0, and it is
        ' pasted into the first three deletes below.
        Dim seleccionados = "(SELECT sc.idSitioSeleccionado FROM SitioCheckList sc JOIN Sitio s ON s.idSitio = sc.idSitio WHERE s.idEstudio = @p0)"
        ' Rows that point at others go first: non-conformities before their responses, and
        ' responses and evaluations before the SitioCheckList rows they name. Every subquery reads
        ' Sitio, TecnicasAuditoriaSeleccionada, CifrasCriticas, CriteriosPorEstudio,
        ' MotivosSeguimiento or PlanResponsablesSeguimiento, so these deletes must run before the
        ' next loop empties those tables.
        For Each sentencia In {"DELETE FROM NoConformidadPruebaSustantiva WHERE idRespuesta IN (SELECT idRespuesta FROM RespuestaPruebaSustantiva WHERE idSitioSeleccionado IN " & seleccionados & ")",
                         "DELETE FROM RespuestaPruebaSustantiva WHERE idSitioSeleccionado IN " & seleccionados,
                         "DELETE FROM EvaluacionCumplimientoporAmenazaySitio WHERE idSitioSeleccionado IN " & seleccionados,
                         "DELETE FROM SitioCheckList WHERE idSitio IN (SELECT idSitio FROM Sitio WHERE idEstudio = @p0)",
                         "DELETE FROM TecnicaAuditoriaCifraCritica WHERE idTecnicaAuditoriaSeleccionada IN (SELECT idTecnicaAuditoriaSeleccionada FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @p0)",
                         "DELETE FROM CifrasCriticasPorAmenaza WHERE idCifraCritica IN (SELECT idCifra FROM CifrasCriticas WHERE idEstudio = @p0)",
                         "DELETE FROM ConclusionesCriteriosCobit WHERE idCriterioEstudio IN (SELECT idCriterioEstudio FROM CriteriosPorEstudio WHERE idEstudio = @p0)",
                         "DELETE FROM MotivosSeguimientoSeleccionados WHERE idMotivo IN (SELECT idMotivo FROM MotivosSeguimiento WHERE idEstudio = @p0)",
                         "DELETE FROM EjecucionSeguimiento WHERE idPlanResponsablesSeguimiento IN (SELECT idPlanResponsableSeguimiento FROM PlanResponsablesSeguimiento WHERE idEstudio = @p0)"}
            ' Each statement gets the audit id as its only parameter, which is @p0 in every
            ' subquery.
            Bd.Ejecutar(sentencia, estudio)
        Next
        ' These tables hold the audit id directly, so one statement per table clears them; the
        ' loop runs after the subquery deletes above because those deletes read several of these
        ' tables.
        For Each tabla In {"Sitio", "AreasConOficinasPruebas", "SitioAmenaza", "TecnicasAuditoriaSeleccionada", "CifrasCriticas", "MotivosIncumplimientooNoConformidad",
                           "OpinionPruebas", "CartadeEntrega", "CuestionarioCriterioCobit", "CriteriosPorEstudio", "PlanResponsablesSeguimiento", "FechaCorte",
                           "MotivosSeguimiento", "EstudioRegional", "MenuEstados"}
            Bd.Ejecutar("DELETE FROM " & tabla & " WHERE idEstudio = @p0", estudio)
        Next
        EtapasFinales.BorrarHallazgos(estudio)
        ' The arguments are the base id followed by pairs of table and id column. Link tables such
        ' as EstudioAmenazaArea come before EstudioAmenaza and EstudioArea, and offices, zones,
        ' posts and officials come before AreaOrganizacional, so that rows naming an area, threat
        ' or scenario are listed ahead of it.
        EtapasFinales.BorrarRango(baseId, "Oficina", "idOficina", "ZonaGeografica", "idZona", "TecnicaAuditoria", "id", "PreguntaCobit", "idPregunta", "CriterioCobit", "idCriterio",
                                  "Funcionario", "idFuncionario", "Cargo", "idCargo", "EstudioAmenazaArea", "idEstudioAmenazaArea", "EstudioAmenazaEscenario", "idEstudioAmenazaEscenario",
                                  "EstudioAmenaza", "idEstudioAmenaza", "EstudioEscenario", "idEstudioEscenario", "EstudioArea", "idEstudioArea", "Amenaza", "idAmenaza",
                                  "Escenario", "idEscenario", "AreaOrganizacional", "idArea")
        ' The audit is created again after the clean-up, so a rerun starts from the same rows
        ' whatever an earlier run left behind.
        EtapasFinales.NuevoEstudio(estudio, "Auditoria " & baseId)
        ' Stages 5 and 6 are set to 'T' and stage 7 to 'PI', which are the stage states these
        ' tests rely on for the stage-7 and stage-8 pages.
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'T', EstadoE6 = 'T', EstadoE7 = 'PI' WHERE idEstudio = @p0", estudio)
        Dim menu As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        ' The first call passes 'I' for options 0404 through 04049 and the second passes 'T' up to
        ' the option given in hasta; they run in this order so that the second call has the last
        ' word for the options up to hasta.
        menu.ActualizarEstados(1, estudio, "I", "0404", "04049")
        menu.ActualizarEstados(1, estudio, "T", "0404", hasta)
        ' Cartera has tieneOficinas set to true and Tesoreria to false, which is why only
        ' Cartera's sites are chosen office by office in J50.
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa, tieneOficinas) VALUES (@p0, 'Cartera', 1, true), (@p1, 'Tesoreria', 1, false)", id, id + 1)
        Bd.Ejecutar("INSERT INTO ZonaGeografica (idZona, nombreZona, idEmpresa) VALUES (@p0, 'Norte', 1)", id)
        ' Both offices belong to area id and zone id; @p0 is used three times, once for the first
        ' office's own id, its area and its zone.
        Bd.Ejecutar("INSERT INTO Oficina (idOficina, idArea, idZona, nombreOficina, creadaPorUsuario) VALUES (@p0, @p0, @p0, 'Oficina Norte', true), (@p1, @p0, @p0, 'Oficina Sur', true)", id, id + 1)
        ' The scenario and its audit link share id, so scenario base + 1 is the only scenario of
        ' the audit.
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, idEmpresa) VALUES (@p0, 'Tesoreria', 1)", id)
        Bd.Ejecutar("INSERT INTO EstudioEscenario (idEstudioEscenario, idEscenario, idEstudio) VALUES (@p0, @p0, @p1)", id, estudio)
        ' Each array is (id, threat text, inherent risk, company protection); the first threat
        ' shares its id with Cartera and the second with Tesoreria.
        For Each a In {({id, "Saldos alterados", 4, 3}), ({id + 1, "Pagos sin soporte", 3, 4})}
            ' The EstudioArea id is the area id itself, so area n of the audit carries id n and
            ' lines up with threat n.
            Bd.Ejecutar("INSERT INTO EstudioArea (idEstudioArea, idArea, idEstudio) VALUES (@p0, @p0, @p1)", a(0), estudio)
            Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (@p0, @p1, 1)", a(0), a(1))
            ' Both threats are selected (seleccion TRUE) and take their risk and protection from
            ' the array, so the first has 4 and 3 and the second 3 and 4.
            Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idAmenaza, idEstudio, idEmpresa, seleccion, idRiesgoInherente, idProteccionEmpresa) VALUES (@p0, @p0, @p1, 1, TRUE, @p2, @p3)", a(0), estudio, a(2), a(3))
            ' One value fills all three columns, which ties threat base + 1 to Cartera and threat
            ' base + 2 to Tesoreria.
            Bd.Ejecutar("INSERT INTO EstudioAmenazaArea (idEstudioAmenazaArea, idEstudioAmenaza, idEstudioArea) VALUES (@p0, @p0, @p0)", a(0))
        Next
        ' Only threat base + 1 is linked to the scenario, with protection 3.
        Bd.Ejecutar("INSERT INTO EstudioAmenazaEscenario (idEstudioAmenazaEscenario, idEstudioAmenaza, idEstudioEscenario, idProteccionEmpresa) VALUES (@p0, @p0, @p0, 3)", id)
        ' Both figures are numeric (tipoDato 'N') and belong to the audit through @p2; their
        ' detalle is what SeleccionAmenaza shows when a figure is ticked.
        Bd.Ejecutar("INSERT INTO CifrasCriticas (idCifra, descripcion, detalle, idEmpresa, idEstudio, tipoDato) VALUES (@p0, 'Saldo de cartera', 'Saldo al cierre', 1, @p2, 'N'), (@p1, 'Pagos del mes', 'Pagos aprobados', 1, @p2, 'N')", id, id + 1, estudio)
    End Sub

    ''' <summary>
    ''' The audit's S techniques base + 1 "Verificacion de saldos" and base + 2 "Recalculo". They join company 1's
    ''' catalog, which J26 reads on the first page of its list: the tests that add them take them out at the end.
    ''' </summary>
    Public Shared Sub Tecnicas(ByVal baseId As Integer)
        ' Both techniques are of type 'S' and get ids base + 1 and base + 2, which SitiosListos
        ' and the J50 technique pages look up.
        Bd.Ejecutar("INSERT INTO TecnicaAuditoria (id, nombre, descripcion, tipo, idEmpresa) VALUES (@p0, 'Verificacion de saldos', 'Verificar con terceros', 'S', 1), (@p1, 'Recalculo', 'Recalcular valores', 'S', 1)", baseId + 1, baseId + 2)
    End Sub

    ''' <summary>
    ''' This clears the same id range that Tecnicas filled, and tests call it last so that company
    ''' 1's technique list goes back to its earlier state.
    ''' </summary>
    Public Shared Sub QuitarTecnicas(ByVal baseId As Integer)
        EtapasFinales.BorrarRango(baseId, "TecnicaAuditoria", "id")
    End Sub

    ''' <summary>
    ''' The test sites of NuevaAuditoria ready to be answered (as J50 leaves them), with its Tecnicas: site
    ''' base + 1 in Cartera and base + 2 in Tesoreria (both checklist ids the same), each area's figure tied to its
    ''' threat and to its own technique, and the checklist rows of both (SitioAmenaza).
    ''' </summary>
    Public Shared Sub SitiosListos(ByVal baseId As Integer)
        ' Every row inserted below reuses the site id s, so site n, its checklist row, figure n,
        ' threat n and technique n all share one number.
        Dim estudio As Integer = baseId + 1
        ' The techniques are inserted first because each selected technique below points at
        ' technique id s.
        Tecnicas(baseId)
        ' s runs over base + 1 (Cartera) and base + 2 (Tesoreria), the area ids that
        ' NuevaAuditoria created.
        For Each s In {baseId + 1, baseId + 2}
            ' Site s takes area s and EstudioArea s, and these ids match because NuevaAuditoria
            ' gave EstudioArea the same id as the area.
            Bd.Ejecutar("INSERT INTO Sitio (idSitio, idArea, idEstudio, idEstudioArea, idEtapa) VALUES (@p0, @p0, @p1, @p0, '040407')", s, estudio)
            Bd.Ejecutar("INSERT INTO SitioCheckList (idSitioSeleccionado, idSitio) VALUES (@p0, @p0)", s)
            ' Figure s is tied to threat s, so the balance figure goes with the first threat and
            ' the payments figure with the second.
            Bd.Ejecutar("INSERT INTO CifrasCriticasPorAmenaza (idCifraCriticaAmenaza, idCifraCritica, idAmenaza) VALUES (@p0, @p0, @p0)", s)
            ' Technique s is selected for the audit at stage '040407', and the next insert ties it
            ' to the figure-threat link with the same id.
            Bd.Ejecutar("INSERT INTO TecnicasAuditoriaSeleccionada (idTecnicaAuditoriaSeleccionada, idEstudio, idTecnica, Etapa) VALUES (@p0, @p1, @p0, '040407')", s, estudio)
            Bd.Ejecutar("INSERT INTO TecnicaAuditoriaCifraCritica (idCifraAmenazaEstudio, idTecnicaAuditoriaSeleccionada) VALUES (@p0, @p0)", s)
            ' The SitioAmenaza rows are the checklist rows; J50 counts two of them after choosing
            ' techniques, one for each site.
            Bd.Ejecutar("INSERT INTO SitioAmenaza (idArea, idCifra, idEstudio, idEtapa, idTecnica) VALUES (@p0, @p0, @p1, '040405', @p0)", s, estudio)
        Next
    End Sub

    ''' <summary>
    ''' A stage-5 finding base + 1 "Saldos sin conciliar" of threat and scenario base + 1 with its recommendations
    ''' base + 1 "Conciliar saldos" (high) and base + 2 "Capacitar" (medium); post and official base + 1
    ''' ("Contador", "Marta Diaz") in Cartera answer for them.
    ''' </summary>
    Public Shared Sub HallazgoConRecomendaciones(ByVal baseId As Integer)
        ' The post, the official, the finding and the first recommendation all take id base + 1,
        ' and the post sits in area base + 1.
        Dim id As Integer = baseId + 1
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (@p0, 'Contador', @p0, 1)", id)
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idCargo, idEmpresa) VALUES (@p0, 'Marta Diaz', @p0, 1)", id)
        ' The finding points at scenario and threat base + 1 through @p0 and belongs to the audit
        ' because idEstudio is also @p0, with idMenu '040405' and TipoHallazgo 'C'.
        Bd.Ejecutar("INSERT INTO HallazgosAuditoria (idHallazgo, idEstudio, idEscenario, idAmenaza, descripcionHallazgo, detalleHallazgo, causas, DescripcionImpacto, idImpacto, idMenu, TipoHallazgo) " &
                    "VALUES (@p0, @p0, @p0, @p0, 'Saldos sin conciliar', 'Diferencias en bancos', 'Falta de control', 'Perdidas', 1, '040405', 'C')", id)
        ' Both recommendations hang from finding base + 1, with priorities 1 and 2 and ids base +
        ' 1 and base + 2.
        Bd.Ejecutar("INSERT INTO RecomendacionesHallazgosAuditoria (idRecomendacion, idHallazgo, descripcion, detalle, idPrioridad, idEmpresa, idUsuario) " &
                    "VALUES (@p0, @p0, 'Conciliar saldos', 'Conciliar cada mes', 1, 1, 1), (@p1, @p0, 'Capacitar', 'Capacitar al personal', 2, 1, 1)", id, id + 1)
    End Sub

End Class

' J50 Audit stage 7 (substantive tests): sites, threats/critical figures, techniques, scope, test design, checklist
<Collection("Sitio")>
Public Class J50_PreparacionPruebasSustantivas

    ' SitioPruebaE7 takes both areas of stage 5 (pressing ">" with none ticked moves nothing), Cartera by its
    ' two offices through AsignarOficinaE7, so three sites are chosen. Each threat then gets its figure
    ' (SeleccionAmenaza) and each figure its technique (SeleccionTecnicaE7), which gives the checklist its rows.
    <Fact>
    Public Sub LosSitiosDeAreasYOficinasRecibenSusCifrasYTecnicasEnLaListaDeChequeo()
        ' Base 150000 gives audit 150001, and the menu is done up to 04040605 so that the stage-7
        ' preparation pages open.
        Const estudio As Integer = 150001
        Sustantivas.NuevaAuditoria(150000, "04040605")
        Sustantivas.Tecnicas(150000)
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("SitioPruebaE7.aspx", estudio, "0404070101")).SinFalla()
        ' Column 1 of the data rows holds the area id, and both stage-5 areas are offered.
        Assert.Equal({"150001", "150002"}, b.Filas("gvListaAreaElegibles").Skip(1).Select(Function(f) f(1)))
        ' With nothing ticked, pressing ">" shows no success message and the grid keeps its header
        ' and both areas, which makes 3 rows.
        b.Enviar(boton:="btnSelUno").SinFalla()
        Assert.Equal("", Etapas5y6.Mensaje(b, "lblExito"))
        Assert.Equal(3, b.Filas("gvListaAreaElegibles").Count)
        ' ctl02 and ctl03 are the first and second data rows, so both areas are ticked.
        b.Enviar(V("gvListaAreaElegibles$ctl02$chkAreaSeleccionada", "on", "gvListaAreaElegibles$ctl03$chkAreaSeleccionada", "on"), "btnSelUno").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' Column 2 holds the area name of the chosen areas.
        Assert.Equal({"Cartera", "Tesoreria"}, b.Filas("gvListaAreasOrganizacionales").Skip(1).Select(Function(f) f(2)))

        ' Fila finds Cartera's row by its name, so the offices checkbox is ticked in whichever row
        ' Cartera falls.
        b.Enviar(V(Sustantivas.Fila(b, "gvListaAreasOrganizacionales", "Cartera") & "$ChkSeleccionarOficinas", "on"), "btnAgregar").SinFalla()
        ' The assign link leaves for the office page and carries Cartera's id (150001) in the
        ' query string.
        b.Pulsar("lnkAsignar").SinFalla()
        Assert.Contains("AsignarOficinaE7.aspx", b.Url.ToString())
        Assert.Contains("idArea=150001", b.Url.ToString())
        ' Both offices are ticked (rows ctl02 and ctl03), and adding them sends the browser back
        ' to SitioPruebaE7.
        b.Enviar(V("gvListaOficinasporArea$ctl02$ChkSeleccionarOficinas", "on", "gvListaOficinasporArea$ctl03$ChkSeleccionarOficinas", "on"), "btnAgregar").SinFalla()
        Assert.Contains("SitioPruebaE7.aspx", b.Url.ToString())
        ' Tab 2 lists the sites chosen so far.
        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        ' Each first cell starts with a numeric id and a hyphen, which the regex strips, so
        ' "7-Tesoreria" becomes "Tesoreria"; sorting makes the comparison independent of row
        ' order.
        Dim sitios = b.Filas("gvAreasYOficinasPruebas").Skip(1).Select(Function(f) Regex.Replace(f(0), "^\d+-", "")).OrderBy(Function(s) s).ToList()
        ' Cartera gives one site per office, each followed by its zone, and Tesoreria gives one
        ' site for the whole area, which makes three sites.
        Assert.Equal({"Cartera-Oficina Norte-Norte", "Cartera-Oficina Sur-Norte", "Tesoreria"}, sitios)

        b.Abrir(Etapas5y6.Ruta("SeleccionAmenaza.aspx", estudio, "0404070102")).SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        ' Posting with the checkbox as event target selects the first eligible figure and fills
        ' its detail box.
        b.Enviar(V("gvCifraElegible$ctl02$chkSeleccionarCifra", "on"), objetivo:="gvCifraElegible$ctl02$chkSeleccionarCifra").SinFalla()
        Assert.Equal("Saldo al cierre", b.Campos()("ctl00$ContenidoPrincipal$txtDetalleCifra"))
        ' For each threat the drop-down is changed first, which reloads the eligible figures, and
        ' then the first eligible figure is ticked and assigned.
        For Each amenaza In {"150001", "150002"}
            b.Enviar(V("drpAmenaza", amenaza), objetivo:="drpAmenaza").SinFalla()
            b.Enviar(V("gvCifraElegible$ctl02$chkSeleccionarCifra", "on"), "btnAsignarUno").SinFalla()
        Next
        ' The page ends with threat 150002 selected, and its chosen list holds only figure 150002,
        ' so figure 150001 was kept by the first threat.
        Assert.Equal({"150002"}, b.Filas("gvCifraElegida").Skip(1).Select(Function(f) f(1)))

        b.Abrir(Etapas5y6.Ruta("SeleccionTecnicaE7.aspx", estudio, "0404070103")).SinFalla()
        ' Both techniques are found by id, so their rows are ticked wherever the shared catalog
        ' puts them.
        b.Enviar(V(Sustantivas.Fila(b, "gvTecnicaElegible", "150001") & "$chkTecnicaElegible", "on", Sustantivas.Fila(b, "gvTecnicaElegible", "150002") & "$chkTecnicaElegible", "on"), "btnPasarUna").SinFalla()
        Assert.Equal({"150001", "150002"}, b.Filas("gvTecnicaElegida").Skip(1).Select(Function(f) f(2)))
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' ToList takes the technique options before any post changes the page; each technique then
        ' gets the first figure still eligible for it.
        For Each tecnica In b.Opciones("drpTecnica").Select(Function(o) o.Item1).ToList()
            b.Enviar(V("drpTecnica", tecnica), objetivo:="drpTecnica").SinFalla()
            b.Enviar(V("gvCifraElegible$ctl02$chkCifraElegible", "on"), "btnCifraPasaUno").SinFalla()
        Next
        b.Abrir(Etapas5y6.Ruta("SeleccionTecnicaE7.aspx", estudio, "0404070103")).SinFalla()
        ' Two technique–figure pairs give two SitioAmenaza rows for the audit.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM SitioAmenaza WHERE idEstudio = @p0", estudio)))
        b.Abrir(Etapas5y6.Ruta("CheckListE7.aspx", estudio, "0404070106")).SinFalla()
        ' The checklist grid shows the header and the three sites.
        Assert.Equal(4, b.Filas("gvAreasYOficinasPruebas").Count)
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' The first figure row starts with figure id 150001 and its description.
        Assert.Equal({"150001", "Saldo de cartera"}, b.Filas("gvCifra")(1).Take(2))
        Sustantivas.QuitarTecnicas(150000)
    End Sub

    ' Passing all techniques again, once none is left to choose, chooses none twice.
    <Fact>
    Public Sub PasarTodasLasTecnicasOtraVezNoLasRepite()
        Const estudio As Integer = 150001
        Sustantivas.NuevaAuditoria(150000, "04040605")
        Sustantivas.Tecnicas(150000)
        ' The lambda runs its count each time it is called, so the two calls read the table before
        ' and after the second press.
        Dim elegidas = Function() CLng(Bd.Valor("SELECT count(*) FROM TecnicasAuditoriaSeleccionada WHERE idEstudio = @p0", estudio))
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("SeleccionTecnicaE7.aspx", estudio, "0404070103")).SinFalla()
        b.Enviar(boton:="btnPasarTodas").SinFalla()
        Dim primera = elegidas()
        ' At least 2 rows, because company 1's catalog may hold other techniques besides the two
        ' added.
        Assert.True(primera >= 2)
        b.Enviar(boton:="btnPasarTodas").SinFalla()
        ' A second "pass all" finds nothing left to choose and so adds no rows.
        Assert.Equal(primera, elegidas())
        Sustantivas.QuitarTecnicas(150000)
    End Sub

    ' DetalladoAuditoriaSitioAmenazaOb of an audit with no site evaluated yet shows its matrix with no rows.
    <Fact>
    Public Sub LaMatrizDeMotivosDeUnaAuditoriaSinEvaluarSeAbreVacia()
        ' No SitiosListos call here, so the audit has no evaluated sites.
        Sustantivas.NuevaAuditoria(150000, "04040605")
        Dim b = New Navegador().Entrar().Abrir("/DetalladoAuditoriaSitioAmenazaOb.aspx?IdEmpresa=1&IdEstudio=150001&idUsuario=1").SinFalla()
        ' The page carries the report's name in its HTML, which shows the report control was
        ' rendered even with no data.
        Assert.Contains("Com.Alvozo.Reportes.MatrizDinamica", b.Html)
        Assert.Empty(J14J31.FilasReporte(b.Html))
    End Sub

End Class

' J51 Audit stage 7: execute substantive tests, accuracy evaluation by threat/area, residual-risk comparison
<Collection("Sitio")>
Public Class J51_EjecucionPruebasSustantivas

    ' Cuestionario: Cartera's figure is right (S); Tesoreria's is not (NS) and asks for its reason, refused
    ' until one is ticked. EvaluarExactitud then rates Tesoreria 0 % (protection 5, a finding) and the
    ' results by site show Cartera at 100 %.
    <Fact>
    Public Sub LaCifraErradaPideSuMotivoYLaExactitudDelSitioSaleEnLaEvaluacion()
        Const estudio As Integer = 151001
        ' Base 151000 gives audit 151001; the menu is done up to 0404070106, so stage-7
        ' preparation counts as finished.
        Sustantivas.NuevaAuditoria(151000, "0404070106")
        Sustantivas.SitiosListos(151000)
        For Each motivo In {"Soporte faltante", "Registro tardio"}
            ' Two non-compliance reasons are added for stage 040407, and the test ticks one of
            ' them later.
            Call New audDaoMotivosIncumplimiento().AgregarMotivosdeincumplimientoporEstudioyEtapa(estudio, "040407", motivo)
        Next
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("Cuestionario.aspx", estudio, "0404070201")).SinFalla()
        ' The site drop-down offers exactly the two sites that SitiosListos prepared.
        Assert.Equal({"151001", "151002"}, b.Opciones("drpSitio").Select(Function(o) o.Item1))
        ' Changing the answer posts back on the drop-down itself, and this post alone saves it, as
        ' the success message shows.
        b.Enviar(V("gvCifra$ctl02$drpRespuesta", "1"), objetivo:="gvCifra$ctl02$drpRespuesta").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' Switching to site 151002 loads Tesoreria's figure in the first data row.
        b.Enviar(V("drpSitio", "151002"), objetivo:="drpSitio").SinFalla()
        Assert.Equal("Pagos del mes", b.Filas("gvCifra")(1)(1))
        b.Enviar(V("gvCifra$ctl02$drpRespuesta", "4"), objetivo:="gvCifra$ctl02$drpRespuesta").SinFalla()
        ' A non-compliant answer with no reason ticked is refused through
        ' lblDebeSeleccionarMotivo.
        b.Enviar(boton:="btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblDebeSeleccionarMotivo"))
        b.Enviar(V(Sustantivas.Fila(b, "gvListaMotivos", "Registro tardio") & "$chkSeleccionMotivo", "on"), "btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' The join goes from the non-conformity through the response to site 151002, which shows
        ' the reason was stored against that site's answer.
        Assert.Equal("Registro tardio", CStr(Bd.Valor("SELECT m.Motivo FROM NoConformidadPruebaSustantiva n JOIN MotivosIncumplimientooNoConformidad m ON m.idMotivoIoNC = n.idMotivo " &
                                                       "JOIN RespuestaPruebaSustantiva r ON r.idRespuesta = n.idRespuesta WHERE r.idSitioSeleccionado = 151002")))

        b.Abrir(Etapas5y6.Ruta("EvaluarExactitud.aspx", estudio, "0404070702")).SinFalla()
        b.Enviar(V("drpSitio", "151002"), objetivo:="drpSitio").SinFalla()
        ' The first four cells are protection 5, score 0, accuracy "0,00" with a comma decimal and
        ' the level text; a failed figure leaves the site at zero accuracy.
        Assert.Equal({"5", "0", "0,00", "5-Inexistente"}, b.Filas("gvResultadosEvaluacion")(1).Take(4))
        Assert.Contains("Pagos sin soporte", Etapas5y6.Mensaje(b, "lblDescribeHallazgo"))
        b.Abrir(Etapas5y6.Ruta("ResultadoEvaluacionExactitud.aspx", estudio, "0404070204")).SinFalla()
        Dim cartera = b.Filas("gvListaAmenaza")(1)
        ' Cartera's row shows its site, its threat and the threat's seeded protection of 3.
        Assert.Equal({"151001", "Saldos alterados", "3"}, cartera.Take(3))
        ' Cell 5 is the site's accuracy; Cartera's only figure was answered as right, which gives
        ' "100,00".
        Assert.Equal("100,00", cartera(5))
        Sustantivas.QuitarTecnicas(151000)
    End Sub

    ' EvaluacionSustantivaPorMotivo of an audit that has no reason recorded yet opens with no rows.
    <Fact>
    Public Sub ElReporteDeMotivosDeUnaAuditoriaSinMotivosSeAbreVacio()
        Sustantivas.NuevaAuditoria(151000, "0404070106")
        ' The report is opened directly through its URL, without going through the menu.
        Dim b = New Navegador().Entrar().Abrir("/Reportes/audEtapa7/EvaluacionSustantivaPorMotivo.aspx?IdEmpresa=1&IdEstudio=151001&idUsuario=1").SinFalla()
        Assert.Contains("Com.Alvozo.Reportes.EvaluacionSustantivaPorMotivo", b.Html)
        ' FilasReporte reads the rendered report rows, and no recorded reason means no rows.
        Assert.Empty(J14J31.FilasReporte(b.Html))
    End Sub

    ' The accuracy by site of an audit with no site finished yet opens with no sites.
    <Fact>
    Public Sub LaExactitudPorSitioDeUnaAuditoriaSinSitiosTerminadosSeAbreVacia()
        Sustantivas.NuevaAuditoria(151000, "0404070106")
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ResultadoEvaluacionExactitud.aspx", 151001, "0404070204")).SinFalla()
        ' Sites are offered here only once finished, and none are, so the drop-down is empty.
        Assert.Empty(b.Opciones("drpSitioSeleccionado"))
    End Sub

    ' Saving the opinion of an audit with no site finished yet writes none.
    <Fact>
    Public Sub GuardarLaOpinionDeUnaAuditoriaSinSitiosTerminadosNoEscribeNada()
        Sustantivas.NuevaAuditoria(151000, "0404070106")
        ' OpinionPruebas is cleared first, so the count below can only be zero if saving wrote
        ' nothing.
        Bd.Ejecutar("DELETE FROM OpinionPruebas WHERE idEstudio = 151001")
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ResultadoEvaluacionExactitud.aspx", 151001, "0404070204")).SinFalla()
        ' The opinion is saved with text, which leaves only the missing finished sites as a reason
        ' to write nothing.
        b.Enviar(V("txtopinionAuditor", "Sin sitios"), "btnGuardar").SinFalla()
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM OpinionPruebas WHERE idEstudio = 151001")))
    End Sub

End Class

' J52 Audit stage 7: COBIT information-criteria evaluation
<Collection("Sitio")>
Public Class J52_EvaluacionCriteriosCobit

    ' SeleccionCriterio takes both characteristics and their questions; CuestionarioCriterio answers them
    ' (S and CS for the first, NS for the second); the results grade them 90 % and 0 %, and a conclusion left
    ' empty keeps its characteristic unconcluded.
    <Fact>
    Public Sub LasCaracteristicasElegidasSeCalificanPorSusRespuestasYSeConcluyen()
        Const estudio As Integer = 152001
        ' Base 152000 gives audit 152001; the menu is done up to 0404070303.
        Sustantivas.NuevaAuditoria(152000, "0404070303")
        Bd.Ejecutar("INSERT INTO CriterioCobit (idCriterio, nombreCriterio, descripcionCriterio, idEmpresa) VALUES (152001, 'Confidencialidad', 'Proteccion de la informacion', 1), (152002, 'Integridad', 'Exactitud y completitud', 1)")
        ' Characteristic 152001 has two questions (152001 and 152002) and 152002 has one (152003).
        Bd.Ejecutar("INSERT INTO PreguntaCobit (idPregunta, descripcionPregunta, idCriterio, idEmpresa) VALUES (152001, 'Se cifran los datos?', 152001, 1), (152002, 'Hay control de acceso?', 152001, 1), (152003, 'Se concilian los saldos?', 152002, 1)")
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("SeleccionCriterio.aspx", estudio, "0404070401")).SinFalla()
        ' a and i hold the naming containers of the two characteristics' rows.
        Dim a = Sustantivas.Fila(b, "gvCaracteristicaElegible", "152001"), i = Sustantivas.Fila(b, "gvCaracteristicaElegible", "152002")
        b.Enviar(V(a & "$chkCaracteristicaElegible", "on", i & "$chkCaracteristicaElegible", "on"), "btnPasarUna").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' ToList takes the options before the posts; for each characteristic, selecting it and
        ' pressing the button moves all its questions.
        For Each caracteristica In b.Opciones("drpCaracteristica").Select(Function(o) o.Item1).ToList()
            b.Enviar(V("drpCaracteristica", caracteristica), objetivo:="drpCaracteristica").SinFalla()
            b.Enviar(boton:="btnCriterioPasa").SinFalla()
        Next
        ' The loop ends on the last characteristic, whose only chosen question is 152003.
        Assert.Equal({"152003"}, b.Filas("gvCriterioElegido").Skip(1).Select(Function(f) f(2)))

        b.Abrir(Etapas5y6.Ruta("CuestionarioCriterio.aspx", estudio, "0404070402")).SinFalla()
        ' The first characteristic's two questions are answered "1" and "2", and a comment goes on
        ' the second.
        b.Enviar(V("gvCuestionario$ctl02$drpRespuesta", "1", "gvCuestionario$ctl03$drpRespuesta", "2", "gvCuestionario$ctl03$txtComentario", "Parcial"), "btnGuardarRespuesta").SinFalla()
        ' Option index 1 is the second characteristic, whose single question is answered next.
        b.Enviar(V("drpCaracteristica", b.Opciones("drpCaracteristica")(1).Item1), objetivo:="drpCaracteristica").SinFalla()
        b.Enviar(V("gvCuestionario$ctl02$drpRespuesta", "4"), "btnGuardarRespuesta").SinFalla()
        ' The comment is stored against question 152002, the second row of the first
        ' questionnaire.
        Assert.Equal("Parcial", CStr(Bd.Valor("SELECT Comentario FROM CuestionarioCriterioCobit WHERE idEstudio = @p0 AND idPregunta = 152002", estudio)))

        b.Abrir(Etapas5y6.Ruta("ResultadoEvaluacionCriterio.aspx", estudio, "0404070403")).SinFalla()
        Dim resultados = b.Filas("gvListaCriterio").Skip(1).ToList()
        ' Two questions give a maximum of 10 and one question gives 5, so each counts up to 5;
        ' answers "1" and "2" score 9 of 10, which is the 90 % in the next cell.
        Assert.Equal({"152001", "Confidencialidad", "10", "9"}, resultados(0).Take(4))
        Assert.StartsWith("90", resultados(0)(4))
        Assert.Equal({"1", "Excelente"}, resultados(0).Skip(5).Take(2))
        ' The second characteristic's one question, answered "4", scores 0 of 5.
        Assert.Equal({"5", "0"}, resultados(1).Skip(2).Take(2))

        b.Abrir(Etapas5y6.Ruta("ConclusionCriterio.aspx", estudio, "0404070404")).SinFalla()
        ' The opinion is saved for the characteristic selected when the page opens, which the
        ' query below shows is 152001.
        b.Enviar(V("txtOpinionAuditor", "Confidencialidad adecuada"), "btnGuardar").SinFalla()
        ' Select$1 picks the second data row, since the GridView select argument is zero-based.
        b.Enviar(objetivo:="gvListaCriterio", argumento:="Select$1").SinFalla()
        Assert.Equal("Exactitud y completitud", b.Campos()("ctl00$ContenidoPrincipal$txtDescribeCaracteristica"))
        ' Saving an empty opinion for the second characteristic stores no conclusion for it.
        b.Enviar(V("txtOpinionAuditor", ""), "btnGuardar").SinFalla()
        ' Cell 10 of each row shows whether the characteristic is concluded, so the two rows
        ' differ.
        Dim concluidas = b.Filas("gvListaCriterio").Skip(1).Select(Function(f) f(10)).ToList()
        Assert.NotEqual(concluidas(0), concluidas(1))
        Assert.Equal("Confidencialidad adecuada", CStr(Bd.Valor("SELECT c.Conclusion FROM ConclusionesCriteriosCobit c JOIN CriteriosPorEstudio e ON e.idCriterioEstudio = c.idCriterioEstudio WHERE e.idEstudio = @p0 AND e.idCriterio = 152001", estudio)))
    End Sub

End Class

' J53 Audit report (informe de auditoria) and cover pages
<Collection("Sitio")>
Public Class J53_InformeAuditoria

    ' InformeAuditoria lists the finished test sites; printing with none ticked is refused; the report of
    ' the ticked site carries its own delivery letter and not the other's.
    <Fact>
    Public Sub ElInformeDelSitioMarcadoLlevaSuCartaDeEntrega()
        Const estudio As Integer = 153001
        ' Base 153000 gives audit 153001, with its sites prepared by SitiosListos.
        Sustantivas.NuevaAuditoria(153000, "0404070204")
        Sustantivas.SitiosListos(153000)
        Dim carta As New audDaoCartaAuditoria
        For Each s In {153001, 153002}
            ' Marking both sites 'T' makes them finished, which is what the report page lists.
            Call New DaoSitio().ActualizaEstadoSitio(s, "T")
            ' Each site's letter carries its own city, "Ciudad " followed by the site id, so the
            ' report can show which letter it printed.
            carta.GuardarCartaAuditoriaControlInterno("040407", "Ciudad " & s, New Date(2026, 4, 1), "0", 0, 1, estudio, "Grupo A", "SA", s, 0, 0)
            carta.GuardarCartaAuditoriaDestinoControlInterno("040407", "2", 0, 0, "Cali", "1", 1, estudio, "SA", s, 0, 0)
        Next
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("InformeAuditoria.aspx", estudio, "040407020502")).SinFalla()
        ' Both finished sites appear, with their ids in column 1.
        Assert.Equal({"153001", "153002"}, b.Filas("gvSitio").Skip(1).Select(Function(f) f(1)))
        ' Printing with no site ticked is refused through lblNoSitiosSel.
        b.Enviar(boton:="btnImprimirSitio").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoSitiosSel"))
        ' ctl03 is the second data row, site 153002.
        b.Enviar(V("gvSitio$ctl03$chkSitio", "on"), "btnImprimirSitio").SinFalla()
        Assert.Contains("PortadaInformeAuditoria.aspx", b.Url.ToString())
        Assert.Contains("Sitio=153002", b.Url.ToString())
        ' The cover page shows that site's city followed by its letter date in day/month/year
        ' form.
        Assert.Contains("Ciudad 153002, 01/04/2026", b.Texto())
        ' The other site's city is absent, so one site's letter does not leak into another's
        ' report.
        Assert.DoesNotContain("Ciudad 153001", b.Texto())
        Sustantivas.QuitarTecnicas(153000)
    End Sub

End Class

' J54 Audit stage 8: follow-up plan and execution of findings/recommendations
<Collection("Sitio")>
Public Class J54_PlanYEjecucionSeguimiento

    ' The findings list opens the plan of a finding: its first recommendation gets who implants it (refused
    ' without a date) and its auditor, the second a later date. At a cut-off only the first is due; marked
    ' "in process" it asks for its reasons; a later cut-off before the last one is refused.
    <Fact>
    Public Sub ElPlanDeLaRecomendacionSeSigueEnCadaFechaDeCorteConSusMotivos()
        Const estudio As Integer = 154001
        ' Base 154000 gives audit 154001, finding 154001, recommendations 154001 and 154002, and
        ' official 154001.
        Sustantivas.NuevaAuditoria(154000, "0404070703")
        Sustantivas.HallazgoConRecomendaciones(154000)
        ' Two follow-up reasons exist for stage 040405, the stage of the finding.
        Bd.Ejecutar("INSERT INTO MotivosSeguimiento (idMotivo, descripcion, idEstudio, idEtapa) VALUES (154001, 'Falta de presupuesto', @p0, '040405'), (154002, 'Cambio de personal', @p0, '040405')", estudio)
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("ListarHallazgosdeAuditoriaporEscenario.aspx", estudio, "0404080101")).SinFalla()
        Dim planear = b.Filas("gvListaHallazgosControlInterno")(1)
        ' The first data row shows the finding's id and description.
        Assert.Equal({"154001", "Saldos sin conciliar", "154001"}, planear.Take(3))
        ' lnkResponder opens the finding's plan page with its id in the query string.
        b.Pulsar("lnkResponder").SinFalla()
        Assert.Contains("PlanSeguimienotHallazgosyRecomendacionesControInterno.aspx", b.Url.ToString())
        Assert.Contains("idHallazgo=154001", b.Url.ToString())
        Assert.Equal({"154001", "154002"}, b.Filas("gvListaRecomendacionesSeleccionar").Skip(1).Select(Function(f) f(1)))

        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' Tab 1 offers the official seeded in Cartera as the one who implants.
        Assert.Contains(b.Opciones("drpFuncionarioResponsableImplantar"), Function(o) o.Item1 = "154001")
        ' Saving with an empty date shows no success message.
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", ""), "btnGuardarResponsableImplantar").SinFalla()
        Assert.Equal("", Etapas5y6.Mensaje(b, "lblExito"))
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", "10/02/2026"), "btnGuardarResponsableImplantar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        b.Enviar(objetivo:="MenuPestanas", argumento:="2").SinFalla()
        ' Tab 2 saves the auditor's date; the first recommendation is still selected, so only it
        ' gets an auditor.
        b.Enviar(V("txtFechaCompromisoAuditorSeguimiento", "15/03/2026"), "btnGuardarAuditorSeguimiento").SinFalla()
        ' Select$1 moves to the second recommendation before its implementation date is saved.
        b.Enviar(objetivo:="gvListaRecomendacionesSeleccionar", argumento:="Select$1").SinFalla()
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", "30/06/2026"), "btnGuardarResponsableImplantar").SinFalla()
        ' The SQL is PostgreSQL: string_agg joins "id date" pairs in recommendation order for one
        ' responsibility type.
        Dim plan = Function(tipo As String) Bd.Valor("SELECT string_agg(idRecomendacion || ' ' || to_char(fechaCompromiso, 'YYYY-MM-DD'), ', ' ORDER BY idRecomendacion) FROM PlanResponsablesSeguimiento WHERE idEstudio = @p0 AND TipoResponsabilidad = @p1", estudio, tipo)
        ' The two implementation dates ('RI') belong to 154001 and 154002 in the order they were
        ' saved.
        Assert.Equal("154001 2026-02-10, 154002 2026-06-30", CStr(plan("RI")))
        ' Only the first recommendation has an auditor ('AA').
        Assert.Equal("154001 2026-03-15", CStr(plan("AA")))

        b.Abrir(Etapas5y6.Ruta("EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx", estudio, "0404080102")).SinFalla()
        ' A new cut-off is opened and saved; only recommendations whose dates fall before it are
        ' due.
        b.Enviar(boton:="btnNuevaFechaCorte").SinFalla()
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", "31/03/2026"), "btnGuardar").SinFalla()
        Dim vencidas = b.Filas("gvRecomendacionesRespuesta").Skip(1).ToList()
        ' Only 154001 is due, since 154002's date comes after the cut-off.
        Assert.Equal({"154001"}, vencidas.Select(Function(f) f(0)))
        ' Cell 3 does not yet show the new cut-off.
        Assert.NotEqual("31/03/2026", vencidas(0)(3))
        ' Answer "3" on the due row posts back and leads to the reasons page.
        b.Enviar(V("gvRecomendacionesRespuesta$ctl02$drpRespuesta", "3"), objetivo:="gvRecomendacionesRespuesta$ctl02$drpRespuesta").SinFalla()
        Assert.Contains("AsignarMotivosE8.aspx", b.Url.ToString())
        ' An opinion with no reason ticked is refused through lblNoMotivosseleccionados.
        b.Enviar(V("txtopinionAuditor", "Avanza"), "btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoMotivosseleccionados"))
        b.Enviar(V("txtopinionAuditor", "Avanza", Sustantivas.Fila(b, "gvListaMotivos", "Cambio de personal") & "$chkSeleccionMotivo", "on"), "btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' Exactly one reason was stored for the audit's follow-up.
        Assert.Equal("Cambio de personal", CStr(Bd.Valor("SELECT m.descripcion FROM MotivosSeguimientoSeleccionados s JOIN MotivosSeguimiento m ON m.idMotivo = s.idMotivo WHERE m.idEstudio = @p0", estudio)))

        b.Abrir(Etapas5y6.Ruta("EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx", estudio, "0404080102")).SinFalla()
        ' After answering, the row's cell 3 shows the cut-off it was answered at.
        Assert.Equal("31/03/2026", b.Filas("gvRecomendacionesRespuesta")(1)(3))
        b.Enviar(boton:="btnNuevaFechaCorte").SinFalla()
        ' A cut-off earlier than the last one is refused through lblFechaCorteultima.
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", "15/03/2026"), "btnGuardar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblFechaCorteultima"))
        ' The refused cut-off is not stored, so the audit still has one.
        Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM FechaCorte WHERE idEstudio = @p0", estudio)))

        ' at a later cut-off the reason given again is kept for that cut-off, and the first one keeps its own
        b.Abrir(Etapas5y6.Ruta("EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx", estudio, "0404080102")).SinFalla()
        ' A third attempt uses a cut-off after the first, which is accepted.
        b.Enviar(boton:="btnNuevaFechaCorte").SinFalla()
        b.Enviar(V("txtFechaCompromisoResponsableImplantar", "30/04/2026"), "btnGuardar").SinFalla()
        b.Enviar(V("gvRecomendacionesRespuesta$ctl02$drpRespuesta", "3"), objetivo:="gvRecomendacionesRespuesta$ctl02$drpRespuesta").SinFalla()
        b.Enviar(V("txtopinionAuditor", "Sigue", Sustantivas.Fila(b, "gvListaMotivos", "Cambio de personal") & "$chkSeleccionMotivo", "on"), "btnAgregar").SinFalla()
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' Ordering by cut-off date shows one row per cut-off, each with the same reason, so the
        ' second answer did not replace the first.
        Assert.Equal("2026-03-31 Cambio de personal, 2026-04-30 Cambio de personal", CStr(Bd.Valor("SELECT string_agg(to_char(f.FechaCorte, 'YYYY-MM-DD') || ' ' || m.descripcion, ', ' ORDER BY f.FechaCorte) FROM MotivosSeguimientoSeleccionados s JOIN MotivosSeguimiento m ON m.idMotivo = s.idMotivo JOIN EjecucionSeguimiento e ON e.idEjecucionSeguimiento = s.idEjecucionSeguimiento JOIN FechaCorte f ON f.idFechaCorte = e.idFechaCorte WHERE m.idEstudio = @p0", estudio)))
    End Sub

    ' A finding that has no recommendations yet opens its follow-up plan all the same.
    <Fact>
    Public Sub ElPlanDeUnHallazgoSinRecomendacionesSeAbre()
        Const estudio As Integer = 154101
        ' Base 154100 gives audit 154101 and finding 154101.
        Sustantivas.NuevaAuditoria(154100, "0404070703")
        Sustantivas.HallazgoConRecomendaciones(154100)
        ' The finding id equals the audit id here, since both are base + 1, so the value deletes
        ' this finding's recommendations.
        Bd.Ejecutar("DELETE FROM RecomendacionesHallazgosAuditoria WHERE idHallazgo = @p0", estudio)
        ' The page is opened directly, with the scenario and finding ids added to the query
        ' string.
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("PlanSeguimienotHallazgosyRecomendacionesControInterno.aspx", estudio, "0404080101", "&idEscenario=" & estudio & "&idHallazgo=" & estudio)).SinFalla()
        Assert.Contains("Saldos sin conciliar", b.Texto())
    End Sub

    ' The report of the stage's reasons shows them again when the viewer posts the page back.
    <Fact>
    Public Sub ElReporteDeMotivosLosMuestraTambienEnUnPostback()
        Const estudio As Integer = 154201
        ' This audit has no seeded areas or findings; only the reason below is added.
        EstudiosPrueba.Crear(estudio, 1)
        Bd.Ejecutar("DELETE FROM MotivosSeguimiento WHERE idEstudio = @p0", estudio)
        Bd.Ejecutar("INSERT INTO MotivosSeguimiento (idMotivo, descripcion, idEstudio, idEtapa) VALUES (154201, 'Falta de presupuesto', @p0, '040405')", estudio)
        ' E=040405 picks the stage whose reasons the report lists.
        Dim b = New Navegador().Entrar().Abrir(Etapas5y6.Ruta("Reportes/audEtapa8/ReporteListarMotivosIncumplimientoE8.aspx", estudio, "0404080102", "&E=040405")).SinFalla()
        Assert.Contains("Falta de presupuesto", b.Html)
        ' Enviar with no arguments posts the page back, and the reason must still be in the reply.
        Assert.Contains("Falta de presupuesto", b.Enviar().SinFalla().Html)
    End Sub

End Class

''' <summary>
''' A small SMTP server on 127.0.0.1 (a free port) for the alert tests: it answers the dialogue and keeps the
''' recipients and the data of each message it receives.
''' </summary>
Friend Class ReceptorSmtp
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the operating system pick a free port on the loopback address.
    ''' </summary>
    Private ReadOnly escucha As Net.Sockets.TcpListener
    ''' <summary>
    ''' Mensajes, Destinatarios and Claves are filled by the listening thread; every write locks
    ''' Mensajes, so one lock covers all three lists.
    ''' </summary>
    Public ReadOnly Mensajes As New List(Of String)
    Public ReadOnly Destinatarios As New List(Of String)
    ' the passwords the clients logged in with (AUTH LOGIN, which it offers)
    Public ReadOnly Claves As New List(Of String)
    Public ReadOnly Puerto As Integer

    ''' <summary>
    ''' The listener starts before its port is read, because LocalEndpoint holds the chosen port
    ''' only after Start.
    ''' </summary>
    Public Sub New()
        escucha = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        escucha.Start()
        Puerto = CType(escucha.LocalEndpoint, Net.IPEndPoint).Port
        Dim hilo As New Threading.Thread(AddressOf Atender)
        ' A background thread does not keep the test process alive if Dispose is never called.
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    ''' <summary>
    ''' Clients are served one at a time: each session runs until QUIT or until the client closes,
    ''' and then the next connection is accepted.
    ''' </summary>
    Private Sub Atender()
        Try
            Do
                Using cliente = escucha.AcceptTcpClient()
                    Dim flujo = cliente.GetStream()
                    ' SMTP lines are ASCII and end in CRLF; AutoFlush sends each reply at once, so
                    ' the client gets it before the server blocks on the next read.
                    Dim lector As New IO.StreamReader(flujo, Text.Encoding.ASCII)
                    Dim escritor As New IO.StreamWriter(flujo, Text.Encoding.ASCII)
                    escritor.NewLine = vbCrLf
                    escritor.AutoFlush = True
                    ' Clients wait for a 220 greeting before sending any command.
                    escritor.WriteLine("220 prueba ESMTP")
                    Do
                        Dim linea = lector.ReadLine()
                        If linea Is Nothing Then Exit Do
                        ' Only the upper-case copy is used to match commands, so the original line
                        ' keeps the address exactly as sent.
                        Dim orden = linea.ToUpperInvariant()
                        If orden.StartsWith("RCPT TO:") Then
                            SyncLock Mensajes
                                ' Substring(8) drops "RCPT TO:", then the spaces and the angle
                                ' brackets are trimmed, so "RCPT TO: <name@host>" keeps
                                ' "name@host".
                                Destinatarios.Add(linea.Substring(8).Trim().Trim("<"c, ">"c))
                            End SyncLock
                            escritor.WriteLine("250 OK")
                        ElseIf orden = "DATA" Then
                            ' After the 354 reply, lines are read until a line holding only ".",
                            ' or until the connection ends.
                            escritor.WriteLine("354 Termine con <CRLF>.<CRLF>")
                            Dim datos As New Text.StringBuilder()
                            Do
                                Dim l = lector.ReadLine()
                                If l Is Nothing OrElse l = "." Then Exit Do
                                ' A line starting ".." loses its first dot, undoing SMTP
                                ' dot-stuffing; each line gets its CRLF back, so the header block
                                ' still ends at a blank line.
                                datos.Append(If(l.StartsWith(".."), l.Substring(1), l)).Append(vbCrLf)
                            Loop
                            SyncLock Mensajes
                                Mensajes.Add(datos.ToString())
                            End SyncLock
                            escritor.WriteLine("250 OK")
                        ElseIf orden.StartsWith("EHLO") Then
                            ' The "250-" line continues a multi-line reply and the "250 " line
                            ' ends it; offering AUTH LOGIN lets clients that have credentials log
                            ' in.
                            escritor.WriteLine("250-prueba")
                            escritor.WriteLine("250 AUTH LOGIN")
                        ElseIf orden = "AUTH LOGIN" Then
                            ' Both 334 prompts are sent as fixed Base64 text; the first answer is
                            ' the user name, which is read and dropped.
                            escritor.WriteLine("334 VXNlcm5hbWU6")
                            lector.ReadLine()
                            escritor.WriteLine("334 UGFzc3dvcmQ6")
                            ' The second answer is Base64 and is decoded as UTF-8 text before it
                            ' is stored.
                            Dim clave = Text.Encoding.UTF8.GetString(Convert.FromBase64String(lector.ReadLine()))
                            SyncLock Mensajes
                                Claves.Add(clave)
                            End SyncLock
                            ' Any credentials are accepted with 235.
                            escritor.WriteLine("235 OK")
                        ElseIf orden = "QUIT" Then
                            ' After QUIT the inner loop ends and Using closes the client.
                            escritor.WriteLine("221 Adios")
                            Exit Do
                        Else
                            ' Every other command, such as MAIL FROM or RSET, gets a plain 250.
                            escritor.WriteLine("250 OK")
                        End If
                    Loop
                End Using
            Loop
        Catch ex As Net.Sockets.SocketException
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        Catch ex As IO.IOException
        End Try
    End Sub

    ''' <summary>A header of a received message, its encoded words decoded.</summary>
    Public Shared Function Encabezado(ByVal mensaje As String, ByVal nombre As String) As String
        ' Only the text before the first blank line is searched, and folded lines (CRLF followed
        ' by a space or tab) are joined with one space.
        Dim cabecera = Regex.Replace(mensaje.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)(0), "\r\n[ \t]+", " ")
        ' The name goes into the pattern as it is; a missing header leaves the group empty, so the
        ' function returns "".
        Dim m = Regex.Match(cabecera, "^" & nombre & ":\s*(.*)$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        ' Whitespace between two adjacent encoded words is removed, as RFC 2047 requires, so
        ' "=?a?B?x?= =?a?B?y?=" decodes as one run of text.
        Dim valor = Regex.Replace(m.Groups(1).Value.TrimEnd(), "\?=\s+=\?", "?==?")
        ' Each "=?charset?B|Q?text?=" is decoded with its own charset: B as Base64, Q with
        ' underscores turned into spaces and then "=XX" escapes turned into bytes.
        Return Regex.Replace(valor, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=",
                             Function(p) If(p.Groups(2).Value.ToUpperInvariant() = "B",
                                            Text.Encoding.GetEncoding(p.Groups(1).Value).GetString(Convert.FromBase64String(p.Groups(3).Value)),
                                            ComillasImprimibles(p.Groups(3).Value.Replace("_", " "), Text.Encoding.GetEncoding(p.Groups(1).Value))))
    End Function

    ''' <summary>The body of a received message, decoded from its transfer encoding (UTF-8 text).</summary>
    Public Shared Function Cuerpo(ByVal mensaje As String) As String
        ' Everything after the first blank line is treated as the single body of the message.
        Dim partes = mensaje.Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        ' With no transfer-encoding header Encabezado returns "", so the body falls through to the
        ' raw text below.
        Dim codificacion = Encabezado(mensaje, "Content-Transfer-Encoding").ToLowerInvariant()
        ' Line breaks and other whitespace are removed first, because Base64 bodies come wrapped
        ' across lines.
        If codificacion = "base64" Then Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(Regex.Replace(partes(1), "\s", "")))
        ' Soft line breaks ("=" at a line end) are removed before the escapes are decoded; TrimEnd
        ' drops the CRLF that the receiver added after the last line.
        If codificacion = "quoted-printable" Then Return ComillasImprimibles(Regex.Replace(partes(1), "=\r\n", ""), Text.Encoding.UTF8).TrimEnd()
        Return partes(1).TrimEnd()
    End Function

    ''' <summary>
    ''' "=" followed by two hex digits becomes one byte, and any other character is encoded with the
    ''' given encoding, so "x=41y" gives the bytes of x, then 0x41, then the bytes of y.
    ''' </summary>
    Private Shared Function ComillasImprimibles(ByVal texto As String, ByVal codificacion As Text.Encoding) As String
        Dim bytes As New List(Of Byte)
        Dim i As Integer = 0
        While i < texto.Length
            If texto(i) = "="c AndAlso i + 2 < texto.Length AndAlso Uri.IsHexDigit(texto(i + 1)) AndAlso Uri.IsHexDigit(texto(i + 2)) Then
                bytes.Add(Convert.ToByte(texto.Substring(i + 1, 2), 16))
                i += 3
            Else
                bytes.AddRange(codificacion.GetBytes(texto(i).ToString()))
                i += 1
            End If
        End While
        ' All bytes are decoded together, so a character sent as several escapes comes back as one
        ' character.
        Return codificacion.GetString(bytes.ToArray())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener ends the pending accept in Atender and with it the thread.
        escucha.Stop()
    End Sub

End Class

' J55 Audit stage 8: recommendation status/statistics, overdue items, responsible persons, e-mail alerts
<Collection("Sitio")>
Public Class J55_AlertasYEstadoRecomendaciones

    ' From the findings list, the responsible persons due within 30 days (the overdue one too); the assigned
    ' auditors' report, asked before any auditor is assigned, says it has nothing to show. From the execution
    ' page at today's cut-off, the status statistics and the recommendation overdue at the cut-off. From the
    ' audit list's reminders page, the company's date range (which those reports need) saved, changed and read
    ' back, and the officials due at stage 5 (its delivery letter given), none at stage 6.
    <Fact>
    Public Sub LosResponsablesPorVencerYLasRecomendacionesVencidasSalenEnSusReportes()
        Const estudio As Integer = 155001
        ' Base 155000 gives audit 155001, finding 155001 and recommendations 155001 and 155002.
        Sustantivas.NuevaAuditoria(155000, "0404070703")
        Sustantivas.HallazgoConRecomendaciones(155000)
        ' A second post and official in Cartera, both 155002, are responsible for the second
        ' recommendation.
        Bd.Ejecutar("INSERT INTO Cargo (idCargo, nombreCargo, idArea, idEmpresa) VALUES (155002, 'Tesorero', 155001, 1)")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idCargo, idEmpresa) VALUES (155002, 'Luis Pardo', 155002, 1)")
        Dim plan As New audDaoPlanSeguimiento
        ' Recommendation 155001 falls due in 10 days, inside the 30-day window; the next line
        ' makes 155002 overdue by 20 days.
        plan.GuardarresponsablesPlanEjecucion(estudio, 155001, 155001, 155001, 0, Today.AddDays(10), "RI", "CI")
        plan.GuardarresponsablesPlanEjecucion(estudio, 155002, 155001, 155002, 0, Today.AddDays(-20), "RI", "CI")
        ' A cut-off at today is recorded for stage 040405, and the execution page later reads it.
        Call New audDaoEjecucionSeguimiento().GuardarFechadeCorte(estudio, Today, "I", "040405")

        Dim lista = Etapas5y6.Ruta("ListarHallazgosdeAuditoriaporEscenario.aspx", estudio, "0404080101")
        Dim b = New Navegador().Entrar().Abrir(lista).SinFalla()
        ' Report option "3" leads to the list of those who implant and whose dates fall due within
        ' 30 days.
        b.Enviar(V("drpReportes", "3"), "btnReporte").SinFalla()
        Assert.Contains("ResponsablesdeImplantarVenceTreintadias.aspx", b.Url.ToString())
        ' The report rows are keyed by recommendation id; both appear, the overdue one included.
        Dim responsables = EtapasFinales.Filas(b.Html).ToDictionary(Function(f) f("idRecomendacion"))
        Assert.Equal({"155001", "155002"}, responsables.Keys.OrderBy(Function(k) k))
        Assert.Equal({"Marta Diaz", "Contador"}, {responsables("155001")("nombreFuncionario"), responsables("155001")("NombreCargo")})
        ' The commitment date starts with day/month/year, with no leading zero on the day.
        Assert.StartsWith(Today.AddDays(10).ToString("d/MM/yyyy"), responsables("155001")("FechaCompromiso"))
        Assert.Equal("", Etapas5y6.Mensaje(b, "lblNoInfo"))
        b.Abrir(lista).SinFalla()
        ' Option "4" asks for assigned auditors, and since none was assigned the page shows
        ' lblNoInfo.
        b.Enviar(V("drpReportes", "4"), "btnReporte").SinFalla()
        Assert.Contains("AuditorAsignadoVenceTreintadias.aspx", b.Url.ToString())
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoInfo"))

        b.Abrir(Etapas5y6.Ruta("EjecucionSeguimienotHallazgosyRecomendacionesControInterno.aspx", estudio, "0404080102")).SinFalla()
        ' At today's cut-off only the overdue 155002 is due.
        Assert.Equal({"155002"}, b.Filas("gvRecomendacionesRespuesta").Skip(1).Select(Function(f) f(0)))
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' The statistics row for scenario 155001 counts the two recommendations in their status
        ' columns.
        Assert.Equal({"155001", "Tesoreria", "0", "2", "0", "0", "0", "2"}, b.Filas("gvEstadisticasRecomendaciones")(1))
        b.Enviar(boton:="btnReporteRecomendacionesVencidas").SinFalla()
        Assert.Contains("RecomendacionesVencidasFechaCorteEscenario.aspx", b.Url.ToString())
        ' Distinct is used because one recommendation can give several report rows.
        Assert.Equal({"155002"}, EtapasFinales.Filas(b.Html).Select(Function(f) f("idRecomendacion")).Distinct())

        ' The company's date range is cleared and a stage-5 delivery letter is added; the Finally
        ' block undoes both even when an assertion fails, since they change what other company-1
        ' tests see.
        Bd.Ejecutar("DELETE FROM RangosFechaEnvioRecordatorios WHERE idEmpresa = 1")
        Bd.Ejecutar("INSERT INTO CartadeEntrega (idEstudio, idMenu, NivelInforme, idEmpresa) VALUES (@p0, '040405', 'CI', 1)", estudio)
        Try
            ' Each call reopens the audit list and presses the reminders button, which leads back
            ' to the alerts page.
            Dim alertas = Function() b.Abrir("/audEjecutarAuditoria/ListarAuditoriasE1.aspx?idEmpresa=1&idUsuario=1&id=0404").SinFalla().Enviar(boton:="btnEnvioRecordatorios").SinFalla()
            alertas()
            Assert.Contains("/audEjecutarAuditoria/EjecutarAuditoriaE8/EnvioAlertasSeguimiento.aspx", b.Url.ToString())
            ' The stage drop-down offers stages 040405 to 040407.
            Assert.Equal({"040405", "040406", "040407"}, b.Opciones("drpEtapa").Select(Function(o) o.Item1))
            b.Enviar(V("txtFechainicial", "1/01/2026", "txtFechaFinal", "30/06/2026"), "btnGuardarFiltroFechas").SinFalla()
            Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
            ' Saving a second time changes only the final date of the same range.
            b.Enviar(V("txtFechaFinal", "31/12/2026"), "btnGuardarFiltroFechas").SinFalla()
            alertas()
            Assert.Equal({"1/01/2026", "31/12/2026"}, {b.Campos()("ctl00$ContenidoPrincipal$txtFechainicial"), b.Campos()("ctl00$ContenidoPrincipal$txtFechaFinal")})
            ' The saved range is still one row, so the second save updated it instead of adding a
            ' row.
            Assert.Equal(1L, CLng(Bd.Valor("SELECT count(*) FROM RangosFechaEnvioRecordatorios WHERE idEmpresa = 1")))
            b.Enviar(V("drpEtapa", "040405", "drpReportesRPorTipoAuditoria", "1"), "btnReportesRI").SinFalla()
            Assert.Contains("ResponsablerporRecomendacionparaEnvioCorreo.aspx", b.Url.ToString())
            ' Only rows of audit 155001 are checked, since other audits of company 1 may appear;
            ' both officials with plan dates are listed.
            Assert.Equal({"Luis Pardo", "Marta Diaz"}, EtapasFinales.Filas(b.Html).Where(Function(f) f("idEstudio") = "155001").Select(Function(f) f("nombreFuncionario")).Distinct().OrderBy(Function(n) n))
            alertas()
            b.Enviar(V("drpEtapa", "040406", "drpReportesRPorTipoAuditoria", "1"), "btnReportesRI").SinFalla()
            ' Stage 040406 has no delivery letter and no due officials, so the page shows
            ' lblNoInfo.
            Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblNoInfo"))
        Finally
            Bd.Ejecutar("DELETE FROM RangosFechaEnvioRecordatorios WHERE idEmpresa = 1")
            Bd.Ejecutar("DELETE FROM CartadeEntrega WHERE idEstudio = @p0", estudio)
        End Try
    End Sub

    ' The reasons chart of a cut-off for which no reasons were recorded comes out empty, without failing.
    <Fact>
    Public Sub ElGraficoDeMotivosDeUnCorteSinMotivosSaleVacio()
        ' Audit 155009 and cut-off 155009 have no recorded reasons, and the page must still render
        ' the chart's report control.
        Dim b = New Navegador().Entrar().Abrir("/Reportes/audEtapa8/ReporteMotivosporFechaCorte.aspx?IdEmpresa=1&idEstudio=155009&idUsuario=1&id=0404080102&idFechaCorte=155009").SinFalla()
        Assert.Contains("data-reporte=""Com.Alvozo.Reportes.SubReporteGraficaMotivosFechaCorte""", b.Html)
    End Sub

    ''' <summary>
    ''' A reminder due on the given day is mailed once to every address of its official, even when
    ''' the sender runs twice; reminders for officials without addresses, or due later, stay unsent.
    ''' </summary>
    <Fact>
    Public Sub ElRecordatorioVencidoLlegaPorCorreoALasDireccionesDelFuncionarioUnaSolaVez()
        ' The link rows are deleted before their reminders, and BorrarRango then clears reminders,
        ' addresses and officials in that order.
        Bd.Ejecutar("DELETE FROM RecordatorioAuditoriaFuncionario WHERE idRecordatorioAuditoria BETWEEN 155000 AND 155999")
        EtapasFinales.BorrarRango(155000, "RecordatorioAuditoria", "idRecordatorioAuditoria", "Correo", "idCorreo", "Funcionario", "idFuncionario")
        Bd.Ejecutar("DELETE FROM ConfiguraCorreo WHERE idEmpresa = 155001")
        ' Both officials belong to company 155001, whose mail configuration is set below; the
        ' second has no address.
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idEmpresa) VALUES (155001, 'Marta Diaz', 155001), (155002, 'Sin correo', 155001)")
        Bd.Ejecutar("INSERT INTO Correo (idCorreo, idFuncionario, direccionCorreo) VALUES (155001, 155001, 'marta@empresa.test'), (155002, 155001, 'mdiaz@casa.test')")
        ' due on the day: one to the official with addresses, one to the official without; one due later
        For Each r In {({155001, 155001, 1}), ({155002, 155002, 1}), ({155003, 155001, 20})}
            ' r is (reminder id, official id, day of the month); day 1 matches the date passed to
            ' envioRecordatorios and day 20 falls later.
            Bd.Ejecutar("INSERT INTO RecordatorioAuditoria (idRecordatorioAuditoria, asuntoAlerta, mensajeAlerta, fechaAlerta) VALUES (@p0, @p1, @p2, @p3)",
                        r(0), "Vence la recomendación " & r(0), "Debe implantar la recomendación " & r(0) & " del plan de mejoramiento.", New Date(2001, 5, r(2), 9, 0, 0))
            Bd.Ejecutar("INSERT INTO RecordatorioAuditoriaFuncionario (idRecordatorioAuditoria, idFuncionario) VALUES (@p0, @p1)", r(0), r(1))
        Next

        Using receptor As New ReceptorSmtp()
            ' ConfiguracionCorreos: the company's mail server is the local receiver
            Assert.Equal(1, New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos().InsertarConfiguracioncorreo("127.0.0.1", receptor.Puerto, "alertas@zalsanex.test", "", False, 155001, "Alertas ZalsaNex"))
            Dim gestor = Com.Alvozo.LogicaNegocioImpl.GestorEnvioDeAlertas.GestorEnvioAlertas.getInstance()
            ' The sender runs twice on the same day; the single message below shows the second run
            ' sends nothing new.
            gestor.envioRecordatorios(New Date(2001, 5, 1))
            gestor.envioRecordatorios(New Date(2001, 5, 1))

            ' Single fails on zero messages and on more than one.
            Dim mensaje = receptor.Mensajes.Single()
            ' Both addresses of one official are recipients of one message, not of two.
            Assert.Equal({"marta@empresa.test", "mdiaz@casa.test"}, receptor.Destinatarios.OrderBy(Function(d) d).ToArray())
            ' The subject has a non-ASCII character and may travel as an encoded word, so
            ' Encabezado decodes it before the comparison.
            Assert.Equal("Vence la recomendación 155001", ReceptorSmtp.Encabezado(mensaje, "Subject"))
            Assert.Contains("alertas@zalsanex.test", ReceptorSmtp.Encabezado(mensaje, "From"))
            Assert.Contains("Alertas ZalsaNex", ReceptorSmtp.Encabezado(mensaje, "From"))
            ' Cuerpo undoes the body's transfer encoding, so the text compares as written.
            Assert.Equal("Debe implantar la recomendación 155001 del plan de mejoramiento.", ReceptorSmtp.Cuerpo(mensaje))
        End Using
        Dim enviadas = Function(id As Integer) Bd.Valor("SELECT enviada FROM RecordatorioAuditoria WHERE idRecordatorioAuditoria = @p0", id)
        ' The sent reminder is flagged enviada; the other two keep NULL.
        Assert.True(CBool(enviadas(155001)))
        Assert.True(IsDBNull(enviadas(155002)))
        Assert.True(IsDBNull(enviadas(155003)))
    End Sub

    ' ConfiguracionCorreos keeps the account's password in hexadecimal ("clave1" as 636C61766531); the
    ' reminder logs in to the company's server with the password itself.
    <Fact>
    Public Sub ElRecordatorioEntraAlServidorConLaClaveDeLaCuenta()
        Bd.Ejecutar("DELETE FROM RecordatorioAuditoriaFuncionario WHERE idRecordatorioAuditoria BETWEEN 155000 AND 155999")
        EtapasFinales.BorrarRango(155000, "RecordatorioAuditoria", "idRecordatorioAuditoria", "Correo", "idCorreo", "Funcionario", "idFuncionario")
        ' Company 155011 keeps this test's mail configuration apart from the one in the previous
        ' test.
        Bd.Ejecutar("DELETE FROM ConfiguraCorreo WHERE idEmpresa = 155011")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario, nombreFuncionario, idEmpresa) VALUES (155011, 'Marta Diaz', 155011)")
        Bd.Ejecutar("INSERT INTO Correo (idCorreo, idFuncionario, direccionCorreo) VALUES (155011, 155011, 'marta@empresa.test')")
        Bd.Ejecutar("INSERT INTO RecordatorioAuditoria (idRecordatorioAuditoria, asuntoAlerta, mensajeAlerta, fechaAlerta) VALUES (155011, 'Vence', 'Debe implantar', @p0)", New Date(2001, 5, 1))
        Bd.Ejecutar("INSERT INTO RecordatorioAuditoriaFuncionario (idRecordatorioAuditoria, idFuncionario) VALUES (155011, 155011)")
        Using receptor As New ReceptorSmtp()
            ' The password column holds the hexadecimal text described above.
            Call New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConfiguracionCorreos().InsertarConfiguracioncorreo("127.0.0.1", receptor.Puerto, "alertas@zalsanex.test", "636C61766531", False, 155011, "Alertas ZalsaNex")
            Com.Alvozo.LogicaNegocioImpl.GestorEnvioDeAlertas.GestorEnvioAlertas.getInstance().envioRecordatorios(New Date(2001, 5, 1))
            ' The receiver stores the password it decoded from AUTH LOGIN, so this checks what the
            ' sender sent to the server.
            Assert.Equal({"clave1"}, receptor.Claves)
        End Using
    End Sub

End Class
