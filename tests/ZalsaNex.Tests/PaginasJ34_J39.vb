Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Net
Imports System.Text.RegularExpressions

' J34 Etapa 1, planeación: objetivos, escenarios, puntos de interés, duración, responsabilidades
<Collection("Sitio")>
Public Class J34_PlaneacionEtapaUno

    ''' <summary>
    ''' Two inserts for the same study should leave one row holding the second call's values, with
    ''' the clock time stripped from both dates, and non-numeric hours should be refused with -1.
    ''' </summary>
    <Fact>
    Public Sub LaDuracionEstimadaSeGuardaUnaSolaVezPorEstudioYSinLaHora()
        ' Removes any duration left for study 134000 so the single-row count below does not depend
        ' on earlier runs.
        Bd.Ejecutar("DELETE FROM DuracionEstimadaAuditoria WHERE idEstudio = 134000")
        Dim dao As New audDaoDuracionEstimada
        ' The start date carries 14:30, which the read-back further down expects to find dropped;
        ' the call reports one affected row.
        Assert.Equal(1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 2, 14, 30, 0), New DateTime(2026, 4, 30), "120", 1, 134000))
        ' Same study and same 1 as before, but new dates and 96 hours. It still reports one row,
        ' because it replaces the earlier duration instead of adding a second one.
        Assert.Equal(1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 9), New DateTime(2026, 5, 15, 18, 0, 0), "96", 1, 134000))
        ' The query takes the 1 and the study id in that order, which is the reverse of their
        ' order at the end of the insert's argument list.
        Dim filas = dao.ConsultarHorasEstimadas(1, 134000).Tables(0).Rows
        ' A count of one is what proves the second insert overwrote the first.
        Assert.Equal(1, filas.Count)
        ' The expected value is midnight of 9 March. In the same way, the 18:00 on the final date
        ' is expected to come back as midnight of 15 May.
        Assert.Equal(New DateTime(2026, 3, 9), CDate(filas(0)("fechainicial")))
        Assert.Equal(New DateTime(2026, 5, 15), CDate(filas(0)("fechafinal")))
        ' The hours go in as the text "96" and come back as a number.
        Assert.Equal(96, CInt(filas(0)("horasestimadas")))
        ' unas horas que no son un número no se guardan
        Assert.Equal(-1, dao.InsertarDuracionEstimada(New DateTime(2026, 3, 9), New DateTime(2026, 5, 15), "cien", 1, 134000))
        ' A study with no duration still yields a first table with zero rows, so callers can read
        ' Tables(0) without a null check.
        Assert.Equal(0, dao.ConsultarHorasEstimadas(1, 135999).Tables(0).Rows.Count)
    End Sub

    ' Modificar con horas de coma decimal, que la base no acepta, tras una modificación guardada: no se
    ' dice guardado y la fila sigue con lo guardado antes.
    <Fact>
    Public Sub UnaDuracionQueNoSeGuardaNoSeDaPorGuardada()
        ' Study 134300 of type 2 is created with the duration table among the tables handed to the
        ' setup.
        AuditoriaPrueba.Crear(134300, 2, "DuracionEstimadaAuditoria")
        ' A 120-hour duration is seeded through the DAO so the page opens on an existing record
        ' and the modify button applies.
        Call New audDaoDuracionEstimada().InsertarDuracionEstimada(New DateTime(2026, 3, 2), New DateTime(2026, 4, 30), "120", 1, 134300)
        ' The route's last argument is the menu id of the duration step.
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("DuracionEstimadaAuditoria.aspx", 134300, "0404010104")).SinFalla()
        ' A dot decimal, 12.5, is accepted: the success label appears and the stored value becomes
        ' 12.5.
        b.Enviar(V("txtFechaInicial", "02/03/2026", "txtFechaFinal", "30/04/2026", "txtHoras", "12.5"), "btnModificar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' Only the hours field is replaced this time, now with a comma decimal.
        b.Enviar(V("txtHoras", "14,5"), "btnModificar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        ' The stored hours still read 12.5 from the first modification, which shows the refused
        ' send wrote nothing.
        Assert.Equal(12.5D, CDec(Bd.Valor("SELECT horasEstimadas FROM DuracionEstimadaAuditoria WHERE idEstudio = 134300")))
    End Sub

    ' Auditoría de procesos 134100: sus dos objetivos propios y dos escenarios del proceso, y un
    ' objetivo de otro estudio que la página no ofrece. Cada paso hecho abre en el menú el siguiente:
    ' escenarios, puntos de interés (que en su primera visita, vacía, siguen siendo el paso en curso),
    ' duración y responsabilidades.
    <Fact>
    Public Sub LosObjetivosYEscenariosDelEstudioSeEligenEnSusPaginas()
        ' These three deletes clear the fixed ids this test inserts, so reruns do not collide on
        ' keys.
        Bd.Ejecutar("DELETE FROM ObjetivoSeleccionados WHERE idEstudio = 134100")
        Bd.Ejecutar("DELETE FROM ObjetivoAuditoria WHERE idObjetivoAuditoria BETWEEN 134001 AND 134003")
        Bd.Ejecutar("DELETE FROM Escenario WHERE idEscenario BETWEEN 134001 AND 134002")
        ' The three table names travel with study type 2 into the shared setup.
        AuditoriaPrueba.Crear(134100, 2, "EstudioEscenario", "PuntoInteres", "DuracionEstimadaAuditoria")
        ' This call runs after Crear, which already called ActualizarEstados with other arguments,
        ' so the values given here are the ones applied last for this study.
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, 134100, "I", "00", "00")
        ' Objective 134003 belongs to study 134101, so the objectives grid for study 134100 must
        ' not list it.
        Bd.Ejecutar("INSERT INTO ObjetivoAuditoria (idObjetivoAuditoria, descripcionobjetivoaud, detalleobjetivoAud, IdEmpresa, IdEstudio, idtipoAuditoria) VALUES " &
                    "(134001, 'Verificar el otorgamiento', 'Políticas', 1, 134100, 2), (134002, 'Revisar la cartera vencida', 'Provisiones', 1, 134100, 2), (134003, 'De otro estudio', '', 1, 134101, 2)")
        ' The scenario type is read from audit type 2 so the inserted scenarios match the type
        ' this study was created with.
        Dim tipoEscenario = CInt(Bd.Valor("SELECT idTipoEscenario FROM TipoAuditoria WHERE idTipoAuditoria = 2"))
        ' @p0 is bound to tipoEscenario through Bd.Ejecutar's extra argument, and both rows use
        ' it.
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario, detalleEscenario, idEmpresa, idTipoEscenario, idEstudio) VALUES " &
                    "(134001, 'Originación', 'Solicitud a desembolso', 1, @p0, 134100), (134002, 'Cobranza', 'Mora', 1, @p0, 134100)", tipoEscenario)

        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("ObjetivosdelaAuditoria.aspx", 134100, "0404010101")).SinFalla()
        ' Skip(1) drops the header row. Column 1 holds the objective id, and only the study's own
        ' two ids appear.
        Assert.Equal({"134001", "134002"}, b.Filas("gvListaObjetivos").Skip(1).Select(Function(f) f(1)))
        ' Sending with no box checked should bring up the mandatory-selection label.
        b.Enviar(boton:="btnSelUno").SinFalla()
        Assert.Contains("lblObjetivoSeleccionObligatorio", b.Html)
        ' Casilla turns each grid row's text into the form name of its checkbox, so both
        ' objectives are checked in one send.
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaObjetivos", "134001", "chkobjetivo"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaObjetivos", "134002", "chkobjetivo"), "on"}}, "btnSelUno").SinFalla()
        Assert.DoesNotContain("lblObjetivoSeleccionObligatorio", b.Html)
        ' Column 2 of the selection grid shows each chosen objective's description, in the order
        ' they were checked.
        Assert.Equal({"Verificar el otorgamiento", "Revisar la cartera vencida"}, b.Filas("gvListaSeleccionObjetivos").Skip(1).Select(Function(f) f(2)))
        ' Both selections are persisted for the study.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM ObjetivoSeleccionados WHERE idEstudio = 134100")))

        ' PorMenu follows the menu entry for the scenarios step, which the saved objectives have
        ' opened.
        PaginasJ09J16.PorMenu(b, "0404010102")
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaEscenario", "134001", "chkEscenario"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaEscenario", "134002", "chkEscenario"), "on"}}, "btnGuardar").SinFalla()
        ' Checking both scenarios saves and shows the success label.
        Assert.Contains("lblExito", b.Html)
        ' desmarcados todos, la página avisa que el estudio necesita un escenario
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaEscenario", "134001", "chkEscenario"), Nothing},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaEscenario", "134002", "chkEscenario"), Nothing}}, "btnGuardar").SinFalla()
        Assert.Contains("lblError", b.Html)
        ' Even though the page answers with an error, both earlier scenario rows are gone, so the
        ' error does not keep the previous selection.
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioEscenario WHERE idEstudio = 134100")))
        ' Checking only the second scenario saves a single row.
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaEscenario", "134002", "chkEscenario"), "on"}}, "btnGuardar").SinFalla()
        ' Bd.Valor reads one value, and it must be scenario 134002.
        Assert.Equal(134002, CInt(Bd.Valor("SELECT idEscenario FROM EstudioEscenario WHERE idEstudio = 134100")))

        ' This opens the points-of-interest step for the first time, while it still has no points.
        PaginasJ09J16.PorMenu(b, "0404010103")
        ' While the step is empty, the menu offers no link to the duration step.
        Assert.DoesNotContain("id=0404010104""", b.Html)
        ' Each point needs two sends: one to open the add form and one to save its description.
        For Each punto In {"Claves de acceso", "Copias de respaldo"}
            b.Enviar(boton:="btnAgregarPuntoInteres").SinFalla()
            b.Enviar(V("txtDescripcion", punto), "btnGuardar").SinFalla()
        Next
        ' Reopening the points step through the menu after adding points brings up the link to the
        ' duration step, which PorMenu then follows.
        PaginasJ09J16.PorMenu(PaginasJ09J16.PorMenu(b, "0404010103"), "0404010104")
        ' The first duration for the study is saved with btnAceptar; btnModificar is only for an
        ' existing record.
        b.Enviar(V("txtFechaInicial", "02/03/2026", "txtFechaFinal", "30/04/2026", "txtHoras", "120"), "btnAceptar").SinFalla()
        ' Reaching the responsibilities step through the menu is the final check that saving the
        ' duration opened it.
        PaginasJ09J16.PorMenu(b, "0404010105")
    End Sub

    ' Dos auditores de la empresa se asignan al estudio y cada uno se edita con su porcentaje; el
    ' aviso de que los porcentajes no suman 100 se va cuando suman.
    <Fact>
    Public Sub LosAuditoresAsignadosSeEditanHastaSumarCienPorCiento()
        ' The child rows in AsignarResponsabilidad and UsuarioEstudio are deleted before the
        ' Usuario rows they refer to.
        Bd.Ejecutar("DELETE FROM AsignarResponsabilidad WHERE idEstudio = 134200")
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario BETWEEN 134001 AND 134002")
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario BETWEEN 134001 AND 134002")
        ' Study 134200 is created as type 1, with no extra tables.
        AuditoriaPrueba.Crear(134200, 1)
        ' Two active users of company 1 are created, each with a different profile.
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES " &
                    "(134001, 'j34ana', 'Ana', 'Rojas', true, 1, 16), (134002, 'j34luis', 'Luis', 'Mora', true, 1, 18)")
        ' Linking both users in UsuarioEstudio is what makes them show up in the assignment grid.
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (134001, 134001, 1, 16), (134002, 134002, 1, 18)")

        ' The menu id is the responsibilities step reached at the end of the previous test.
        Dim ruta = AuditoriaPrueba.Ruta("asignarResponsabilidades.aspx", 134200, "0404010105")
        Dim b = New Navegador().Entrar().Abrir(ruta).SinFalla()
        ' With no one assigned yet, the percentages-don't-add-up label is already showing.
        Assert.Contains("lblNosumaPorcentaje", b.Html)
        ' Both users are checked and saved as responsible in one send.
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaAsignaResponsabilidades", "134001", "ChkSeleccionaUsuario"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaAsignaResponsabilidades", "134002", "ChkSeleccionaUsuario"), "on"}}, "btnGuardarResponsables").SinFalla()
        ' Each pair is an auditor id and the percentage that auditor gets.
        For Each auditor In {({"134001", "60"}), ({"134002", "40"})}
            ' IndexOf gives row 0 for 134001 and row 1 for 134002, which assumes the grid lists
            ' the auditors in ascending id order.
            b.Pulsar("lnkEditar", "", Array.IndexOf({"134001", "134002"}, auditor(0))).SinFalla()
            ' The edit form's id field shows the auditor whose row was clicked.
            Assert.Equal(auditor(0), b.Campos()("ctl00$ContenidoPrincipal$txtId"))
            b.Enviar(New Dictionary(Of String, String) From {{"txtPorcentaje", auditor(1)}, {"txtCostoHora", "30000"}}, "btnGuardar").SinFalla()
            ' After the first edit the total is 60, so the label stays. After the second it is
            ' 60+40=100, so the label goes. The expected Boolean is true only on the first pass.
            Assert.Equal(auditor(0) = "134001", b.Html.Contains("lblNosumaPorcentaje"))
        Next
        ' All rows are read back once, after both edits.
        Dim filas = b.Filas("gvListaAsignaResponsabilidades")
        ' Skip(4).Take(2) picks the percentage and the cost per hour from each auditor's row.
        Assert.Equal({"60", "30000"}, filas.Single(Function(f) f(1) = "134001").Skip(4).Take(2))
        Assert.Equal({"40", "30000"}, filas.Single(Function(f) f(1) = "134002").Skip(4).Take(2))
    End Sub

End Class

' J35 Etapa 1, recursos: tiempo, costo de personal, otros recursos
<Collection("Sitio")>
Public Class J35_RecursosEtapaUno

    ' La página reparte 80 horas en las ocho etapas; dos etapas cambian de porcentaje, y un reparto
    ' que no suma 100 no se guarda.
    <Fact>
    Public Sub LosPorcentajesDeLasEtapasSeGuardanSoloSiSumanCien()
        ' Study 135200 of type 1 is created with the stage and duration tables among its setup
        ' tables.
        AuditoriaPrueba.Crear(135200, 1, "Etapa", "DuracionEstimadaAuditoria")
        ' The 80 estimated hours are what the page spreads across the stages.
        Call New audDaoDuracionEstimada().InsertarDuracionEstimada(New DateTime(2026, 2, 1), New DateTime(2026, 3, 1), "80", 1, 135200)
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("RecursosTiempo.aspx", 135200, "0404010201")).SinFalla()
        ' The grid has nine rows: the header plus the eight stages.
        Assert.Equal(9, b.Filas("gvListaRecusosTiempo").Count)
        ' Rows are located by the cell texts "01" and "02"; the second of these is the row the
        ' other test reads as stage 040402.
        Dim planeacion = AuditoriaPrueba.Casilla(b, "gvListaRecusosTiempo", "01", "txtporcentaje")
        Dim conocimiento = AuditoriaPrueba.Casilla(b, "gvListaRecusosTiempo", "02", "txtporcentaje")
        ' Posted field keys are full control names, so the field is matched by its ending.
        ' Planning starts at 20%, which is 16 of the 80 hours.
        Assert.Equal("20", b.Campos().Single(Function(c) c.Key.EndsWith(planeacion)).Value)

        ' Raising planning from 20 to 30 alone lifts the total by 10 to 110, so the page does not
        ' save.
        b.Enviar(New Dictionary(Of String, String) From {{planeacion, "30"}}, "btnGuardar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        ' The stored percentage for stage 040401 is still the starting 20.
        Assert.Equal(20D, CDec(Bd.Valor("SELECT porcentaje FROM Etapa WHERE idEstudio = 135200 AND idEtapa = '040401'")))

        ' Planning goes up 5 and knowledge, which starts at 15% (12 of 80 hours), goes down 5 to
        ' 10. The pair still sums to 35, so the total stays at 100 and the save succeeds.
        b.Enviar(New Dictionary(Of String, String) From {{planeacion, "25"}, {conocimiento, "10"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' 25% of 80 hours is 20.
        Assert.Equal(20D, CDec(Bd.Valor("SELECT horas FROM Etapa WHERE idEstudio = 135200 AND idEtapa = '040401'")))
        ' 10% of 80 hours is 8.
        Assert.Equal(8D, CDec(Bd.Valor("SELECT horas FROM Etapa WHERE idEstudio = 135200 AND idEtapa = '040402'")))
    End Sub

    ' Un auditor al que quitan de la empresa con los tiempos abiertos ya no los guarda: la página lo
    ' lleva a la de sin permisos y los porcentajes quedan como estaban.
    <Fact>
    Public Sub UnUsuarioQuitadoDeLaEmpresaNoGuardaLosTiemposQueTeniaAbiertos()
        ' Study 135300 is created the same way as in the previous test, but for a separate user
        ' scenario.
        AuditoriaPrueba.Crear(135300, 1, "Etapa", "DuracionEstimadaAuditoria")
        Call New audDaoDuracionEstimada().InsertarDuracionEstimada(New DateTime(2026, 2, 1), New DateTime(2026, 3, 1), "80", 1, 135300)
        ' The user's link row is removed before the user row it refers to.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario = 135901")
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario = 135901")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (135901, 'j35auditor', 'Luis', 'Mora', true, 1, 16)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (135901, 135901, 1, 16)")
        ' The test logs in as the test auditor instead of the default login, so the removal below
        ' affects the session in use.
        Dim b = New Navegador().Entrar("j35auditor").Abrir(AuditoriaPrueba.Ruta("RecursosTiempo.aspx", 135300, "0404010201")).SinFalla()
        ' Both control names are read while the page is still open; sending needs nothing more
        ' from the grid.
        Dim planeacion = AuditoriaPrueba.Casilla(b, "gvListaRecusosTiempo", "01", "txtporcentaje")
        Dim conocimiento = AuditoriaPrueba.Casilla(b, "gvListaRecusosTiempo", "02", "txtporcentaje")
        ' The link is removed after the page has loaded, which matches a user losing company
        ' access mid-session.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario = 135901")
        b.Enviar(New Dictionary(Of String, String) From {{planeacion, "25"}, {conocimiento, "10"}}, "btnGuardar").SinFalla()
        ' The save sends the user to the no-permissions page.
        Assert.Contains("SinPermisos.aspx", b.Url.ToString())
        ' Planning still holds its starting 20%.
        Assert.Equal(20D, CDec(Bd.Valor("SELECT porcentaje FROM Etapa WHERE idEstudio = 135300 AND idEtapa = '040401'")))
    End Sub

    ''' <summary>
    ''' Initial spreading and single-stage updates are checked at DAO level, with no page involved.
    ''' </summary>
    <Fact>
    Public Sub LasEtapasRepartenLasHorasEstimadasYSeAjustanUnaAUna()
        ' Stages and duration for study 135000 are cleared, since the initial save below creates
        ' the stages afresh.
        Bd.Ejecutar("DELETE FROM Etapa WHERE idEstudio = 135000")
        Bd.Ejecutar("DELETE FROM DuracionEstimadaAuditoria WHERE idEstudio = 135000")
        Call New audDaoDuracionEstimada().InsertarDuracionEstimada(New DateTime(2026, 2, 1), New DateTime(2026, 3, 1), "80", 1, 135000)
        Dim dao As New audDaoRecursosTiempo
        ' The hours are passed as text. The return value of 8 is one per stage created.
        Assert.Equal(8, dao.GuardarEtapasInicialmente(1, 135000, "80"))
        ' Rows are keyed by idEtapa so each stage can be looked up by code.
        Dim etapas = dao.ConsultarEtapas(1, 135000).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("idEtapa")))
        Assert.Equal(8, etapas.Count)
        ' The default percentages across the eight stages sum to 100.
        Assert.Equal(100D, etapas.Values.Sum(Function(r) CDec(r("porcentaje"))))
        ' 20% of 80 is 16, stage 040402 gets 15% (12 hours), and stage 040408 gets 0.
        Assert.Equal(16D, CDec(etapas("040401")("horas")))
        Assert.Equal(12D, CDec(etapas("040402")("horas")))
        Assert.Equal(0D, CDec(etapas("040408")("horas")))
        ' Each stage row also carries the study's total estimated hours, 80.
        Assert.Equal(80, CInt(etapas("040401")("horasestimadas")))

        Dim ds As New DsEtapa
        ' The typed row is filled and attached to its table before it is handed to the DAO.
        Dim fila = ds.tblEtapa.NewtblEtapaRow()
        fila.idEtapa = "040402" : fila.idEmpresa = 1 : fila.idEstudio = 135000 : fila.porcentaje = 25 : fila.Horas = 20
        ds.tblEtapa.AddtblEtapaRow(fila)
        ' Saving stage 040402 with 25% and 20 hours, which is 25% of 80, affects one row.
        Assert.Equal(1, dao.GuardarRecursosTiempo(fila))
        ' DataTable.Select pulls out the single updated stage to confirm its hours.
        Assert.Equal(20D, CDec(dao.ConsultarEtapas(1, 135000).Tables(0).Select("idEtapa = '040402'")(0)("horas")))
    End Sub

End Class

' J36 Etapa 2: requerimientos de archivo permanente y referencias de papeles de trabajo
<Collection("Sitio")>
Public Class J36_ArchivoPermanente

    ''' <summary>
    ''' The same name is used for the uploaded file, the file on disk, and the stored reference, so
    ''' every cleanup step can find all three.
    ''' </summary>
    Private Const Archivo As String = "j36_manual_credito.txt"

    ' Dos requerimientos se eligen para el estudio; el primero recibe una referencia en papel y el
    ' segundo un archivo, que queda en RefPapeles y se abre desde la lista. Otro archivo con el
    ' mismo nombre se rechaza.
    <Fact>
    Public Sub LosRequerimientosElegidosRecibenReferenciasEnPapelYEnArchivo()
        ' This is the on-disk location the test expects uploads to land in, under the site root's
        ' RefPapeles folder.
        Dim ruta = IO.Path.Combine(SitioPrueba.Raiz, "005_ZalsaNex", "src", "RefPapeles", Archivo)
        ' File.Delete does not throw when the file is absent, so this works on a first run too.
        IO.File.Delete(ruta)
        ' References are removed both for this study and by file name, so no leftover row with
        ' this name remains from any study.
        Bd.Ejecutar("DELETE FROM ReferenciaPapelTrabajo WHERE idAuditoria = 136200 OR referencia = @p0", Archivo)
        Bd.Ejecutar("DELETE FROM ArchivoPermanente WHERE idRequerimiento BETWEEN 136201 AND 136203")
        ' Study 136200 is type 1, and its setup includes the table of selected requirements.
        AuditoriaPrueba.Crear(136200, 1, "ArchivoPermanenteSeleccionado")
        ' Requirement 136203 is for audit type 2 and so must not be offered to this type 1 study.
        Bd.Ejecutar("INSERT INTO ArchivoPermanente (idRequerimiento, descripcion, detalle, idTipoAuditoria) VALUES " &
                    "(136201, 'Organigrama', 'Vigente', 1), (136202, 'Manual de crédito', 'Aprobado', 1), (136203, 'De otro tipo', '', 2)")
        ' The Finally block deletes the uploaded file even when an assertion fails part way
        ' through.
        Try
            Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("SelRequArchivoPermanente.aspx", 136200, "0404020101")).SinFalla()
            Assert.DoesNotContain("De otro tipo", b.Texto())
            ' Sending with nothing checked should bring up the mandatory-selection label.
            b.Enviar(boton:="btnSelUno").SinFalla()
            Assert.Contains("lblRequerimientoSeleccionObligatorio", b.Html)
            b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaReqArchPermanente", "136201", "chkArchPermanente"), "on"},
                                                             {AuditoriaPrueba.Casilla(b, "gvListaReqArchPermanente", "136202", "chkArchPermanente"), "on"}}, "btnSelUno").SinFalla()
            ' Column 2 of the selection grid holds each chosen requirement's description.
            Assert.Equal({"Organigrama", "Manual de crédito"}, b.Filas("gvListaSeleccionReqArchPermanente").Skip(1).Select(Function(f) f(2)))

            Dim lista = AuditoriaPrueba.Ruta("ListarRefReqArchivoPermanente.aspx", 136200, "0404020102")
            ' Fila finds the data-row index for requirement 136201, and Pulsar clicks that row's
            ' add link.
            b.Abrir(lista).SinFalla().Pulsar("lnkAgregar", "", AuditoriaPrueba.Fila(b, "gvRequerimientosArchivoPermanente", "136201")).SinFalla()
            Assert.Contains("MantRefPapeles.aspx", b.Url.ToString())
            b.Enviar(New Dictionary(Of String, String) From {{"txtReferencia", "PT-01 Carpeta A"}}, "btnagregar").SinFalla()
            ' The row is matched by id in column 0; the next three cells are description, medium
            ' and reference.
            Assert.Equal({"Organigrama", "Papel", "PT-01 Carpeta A"}, b.Filas("gvRequerimientosArchivoPermanente").Single(Function(f) f(0) = "136201").Skip(1).Take(3))

            ' The same file name is uploaded twice with different contents; the second upload must
            ' be refused.
            For Each contenido In {"Manual de crédito, versión 2", "Otra copia"}
                b.Abrir(lista).SinFalla().Pulsar("lnkAgregar", "", AuditoriaPrueba.Fila(b, "gvRequerimientosArchivoPermanente", "136202")).SinFalla()
                ' The medium dropdown is posted back on its own before the upload, targeting
                ' drpMedio.
                b.Enviar(New Dictionary(Of String, String) From {{"drpMedio", "Magnetico"}}, objetivo:="drpMedio").SinFalla()
                ' The upload sends the bytes as the MyFile field under the shared file name.
                b.Subir(New Dictionary(Of String, String), "btnagregar", "MyFile", Archivo, Text.Encoding.UTF8.GetBytes(contenido)).SinFalla()
            Next
            ' el segundo archivo con el mismo nombre se queda en la página con su aviso
            Assert.Contains("lblExisteArchivoIgualNombre", b.Html)
            ' The file on disk still holds the first content, so the second upload did not
            ' overwrite it.
            Assert.Equal("Manual de crédito, versión 2", IO.File.ReadAllText(ruta))
            ' Only one magnetic-medium reference with this name exists for the study.
            Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM ReferenciaPapelTrabajo WHERE idAuditoria = 136200 AND medio = 'Magnetico' AND referencia = @p0", Archivo)))

            ' The view link opens the references list for the second requirement.
            b.Abrir(lista).SinFalla().Pulsar("lnkVer", "", AuditoriaPrueba.Fila(b, "gvRequerimientosArchivoPermanente", "136202")).SinFalla()
            ' The first data row shows the file name and its medium.
            Assert.Equal({Archivo, "Magnetico"}, b.Filas("gvReferencias")(1).Take(2))
            ' Clicking in the references grid opens the stored file.
            b.Pulsar("gvReferencias").SinFalla()
            ' The browser lands on the file under the RefPapeles path.
            Assert.EndsWith("/RefPapeles/" & Archivo, b.Url.AbsolutePath)
            ' The response body is the file's content exactly as uploaded.
            Assert.Equal("Manual de crédito, versión 2", b.Html)
        Finally
            ' The uploaded file is removed whatever the outcome.
            IO.File.Delete(ruta)
        End Try
    End Sub

End Class

' J37 Etapa 2: caracterización de la aplicación o del proceso y cifras críticas
<Collection("Sitio")>
Public Class J37_CaracterizacionYCifrasCriticas

    ' La aplicación se caracteriza en dos pasos: sin nombre no se guarda; luego sus dependencias
    ' usuarias son dos áreas de la empresa, y sin ninguna marcada la página lo pide.
    <Fact>
    Public Sub LaAplicacionSeCaracterizaConSusDependenciasUsuarias()
        ' Areas 137201 and 137202 are cleared so they can be inserted again below.
        Bd.Ejecutar("DELETE FROM AreaOrganizacional WHERE idArea BETWEEN 137201 AND 137202")
        ' Study 137200's setup includes the application and study-area tables.
        AuditoriaPrueba.Crear(137200, 1, "Aplicacion", "EstudioArea")
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (137201, 'Tesorería J37', 1), (137202, 'Tecnología J37', 1)")

        ' This page lives in a subfolder, unlike the other pages these tests open.
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("audEjecutarAuditoria/EjecutarAuditoriaE2/audCaracterizacionAplicacionA.aspx", 137200, "04040202")).SinFalla()
        ' The objective is filled in but the name is empty.
        b.Enviar(New Dictionary(Of String, String) From {{"txtNombreAplicacion", ""}, {"txtObjetivoAplicacion", "Registrar depósitos"}}, "btnGuardar").SinFalla()
        ' No application row is created without a name.
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM Aplicacion WHERE idEstudio = 137200")))
        b.Enviar(New Dictionary(Of String, String) From {{"txtNombreAplicacion", "Core bancario"}, {"txtObjetivoAplicacion", "Registrar depósitos"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' The objective is stored on the row that has the given name.
        Assert.Equal("Registrar depósitos", CStr(Bd.Valor("SELECT objetivoAplicacion FROM Aplicacion WHERE idEstudio = 137200 AND nombreAplicacion = 'Core bancario'")))

        ' The next link leads to the second part of the characterization, which lives in a
        ' different folder.
        b.Pulsar("lnkSiguiente").SinFalla()
        Assert.Contains("SistemaGestionRiesgos/CaracterizacionAplicacionB.aspx", b.Url.ToString())
        ' Sending an indicator with no area checked brings up the no-area label.
        b.Enviar(New Dictionary(Of String, String) From {{"txtIndicador", "Disponibilidad 99%"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblNoSeleccionArea", b.Html)
        ' Both areas are checked this time.
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaArea", "137201", "chkArea"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaArea", "137202", "chkArea"), "on"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' Both areas are linked to the study.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioArea WHERE idEstudio = 137200 AND idArea IN (137201, 137202)")))
        ' The indicator is stored on the study's single application row; the refused send earlier
        ' had no effect on it.
        Assert.Equal("Disponibilidad 99%", CStr(Bd.Valor("SELECT indicador FROM Aplicacion WHERE idEstudio = 137200")))
    End Sub

    ''' <summary>
    ''' Critical figures are created, updated and deleted at DAO level, and must stay scoped to
    ''' their study.
    ''' </summary>
    <Fact>
    Public Sub LasCifrasCriticasSonDelEstudioYSoloSeEditanDesdeEl()
        ' Both studies are cleared, including the one used only to check scoping.
        Bd.Ejecutar("DELETE FROM CifrasCriticas WHERE idEstudio IN (137000, 137001)")
        Dim dao As New audDaoCifrasCriticas
        ' el alta devuelve el id de la cifra nueva, que la página guarda en txtId
        Dim idSaldoNueva = dao.InsertarCifraCritica("Saldo de cartera", "Al cierre del mes", "N", 137000, 1)
        ' Type "F" with an empty detail is accepted.
        Dim idFechaNueva = dao.InsertarCifraCritica("Fecha de corte", "", "F", 137000, 1)
        ' A figure for another study gets a higher id than the two before it, which only checks
        ' that ids grow.
        Assert.True(dao.InsertarCifraCritica("Otra auditoría", "", "N", 137001, 1) > idFechaNueva)
        ' This query takes the study first and the 1 second, the reverse of the 1 and study order
        ' the update method below uses.
        Dim cifras = dao.ConsultarCifrasCriticas(137000, 1).Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("descripcion")))
        ' Only the two figures of study 137000 are returned.
        Assert.Equal(2, cifras.Count)
        Assert.Equal("F", CStr(cifras("Fecha de corte")("tipoDato")))
        ' The id comes back as a value that converts to text, and it is compared as text with the
        ' id returned on insert.
        Dim idSaldo = CStr(cifras("Saldo de cartera")("idCifra"))
        Assert.Equal(CStr(idSaldoNueva), idSaldo)
        Assert.Equal(CStr(idFechaNueva), CStr(cifras("Fecha de corte")("idCifra")))
        ' desde otro estudio no se cambia nada
        Assert.Equal(0, dao.ActualizarCifraCritica(1, 137001, idSaldo, "Cambiada", "", "N"))
        ' Updating with the matching study affects one row.
        Assert.Equal(1, dao.ActualizarCifraCritica(1, 137000, idSaldo, "Saldo de cartera vencida", "Más de 30 días", "N"))
        ' The lookup by id alone returns the new description.
        Assert.Equal("Saldo de cartera vencida", CStr(dao.ConsultarCifrasCriticasporId(idSaldo).Tables(0).Rows(0)("descripcion")))
        ' Deleting by id affects one row, and one figure is left for the study.
        Assert.Equal(1, dao.EliminarCifraCriticaporId(idSaldo))
        Assert.Equal(1, dao.ConsultarCifrasCriticas(137000, 1).Tables(0).Rows.Count)
    End Sub

    ''' <summary>
    ''' The process characterization is checked through the stage-one service instead of a page.
    ''' </summary>
    <Fact>
    Public Sub LaCaracterizacionDelProcesoEsUnaPorEstudioYSeActualiza()
        Bd.Ejecutar("DELETE FROM Proceso WHERE idEstudio = 137100")
        ' The study is created without the menu setup that the audit helper adds.
        EstudiosPrueba.Crear(137100, 1)
        Dim servicio = EstudiosPrueba.EtapaUno()
        ' Before anything is saved, the study is reported as not characterized.
        Assert.False(servicio.ConsultarExistenciaCaracterizacionProceso(137100))
        ' como la página: el primer guardado va con id 0
        Dim proceso = Function(id As Integer, nombre As String)
                          Dim ds As New DsProceso
                          ' The new row is added to its table first, and the With block then fills
                          ' it through index 0.
                          ds.TblProceso.AddTblProcesoRow(ds.TblProceso.NewTblProcesoRow())
                          With ds.TblProceso(0)
                              .idProceso = id : .idEstudio = 137100 : .nombreProceso = nombre : .objetivoEstudio = "Otorgar créditos"
                              .entradaEstudio = "Solicitud" : .salidaEstudio = "Desembolso" : .inicioEstudio = "Radicación" : .finEstudio = "Pago"
                              .clienteEstudio = "Asociados" : .proveedorEstudio = "Centrales de riesgo" : .idTipoEstudio = 1
                          End With
                          Return ds
                      End Function
        ' The save returns the new process id. The scenarios dataset is passed empty.
        Dim idProceso = servicio.GuardarProceso(proceso(0, "Crédito de consumo"), New DsEstudioEscenario)
        Assert.True(idProceso > 0)
        Assert.True(servicio.ConsultarExistenciaCaracterizacionProceso(137100))
        ' Saving again with the returned id updates the existing row instead of adding a second
        ' one.
        servicio.GuardarProceso(proceso(idProceso, "Crédito de consumo y libranza"), New DsEstudioEscenario)
        Dim guardados = servicio.ConsultarProceso(137100).TblProceso
        ' The study still has exactly one process, now with the new name.
        Assert.Equal(1, guardados.Count)
        Assert.Equal("Crédito de consumo y libranza", guardados(0).nombreProceso)
        ' Loading by process id returns the fields set in the builder.
        Assert.Equal("Centrales de riesgo", servicio.CargarProceso(idProceso).TblProceso(0).proveedorEstudio)
        ' un estudio ya caracterizado no se elimina
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.EliminarEstudio(137100))
    End Sub

End Class

' J38 Etapa 3: riesgos aplicables, método Delphi, riesgos críticos, relación amenaza-riesgo
<Collection("Sitio")>
Public Class J38_RiesgosAplicablesYDelphi

    ' Categorías 138001 a 138003 de la empresa; las dos primeras se eligen como aplicables y como
    ' críticas, y la primera recibe sus dos amenazas.
    Private Shared Sub Preparar(ByVal estudio As Integer, ByVal ParamArray tablas() As String)
        ' This delete must run before Crear, whose table list includes EstudioCategoria, because
        ' the subquery reaches the study's rows only through that table.
        Bd.Ejecutar("DELETE FROM RiesgoAmenazaEstudio WHERE idEstudioCategoria IN (SELECT idEstudioCategoria FROM EstudioCategoria WHERE idEstudio = @p0)", estudio)
        Bd.Ejecutar("DELETE FROM Delphy WHERE idEstudio = @p0", estudio)
        ' The threat and study-category tables are always appended to whatever tables the caller
        ' passes.
        AuditoriaPrueba.Crear(estudio, 1, tablas.Concat({"EstudioAmenaza", "EstudioCategoria"}).ToArray())
        ' Links between threats and categories are deleted before the threats and categories they
        ' point to.
        Bd.Ejecutar("DELETE FROM RiesgoAmenaza WHERE idRiesgoAmenaza BETWEEN 138001 AND 138999")
        Bd.Ejecutar("DELETE FROM Amenaza WHERE idAmenaza BETWEEN 138001 AND 138999")
        Bd.Ejecutar("DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo BETWEEN 138001 AND 138999")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (138001, 'Riesgo de crédito', 1), (138002, 'Riesgo operativo', 1), (138003, 'Riesgo legal', 1)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, detalleAmenaza, idEmpresa) VALUES (138001, 'Fraude interno', 'Empleados', 1), (138002, 'Suplantación', 'Terceros', 1)")
        ' Category 138001 gets two threats, 138002 gets one, and 138003 gets none.
        Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (138001, 138001, 138001), (138002, 138002, 138001), (138003, 138001, 138002)")
    End Sub

    <Fact>
    Public Sub LosRiesgosAplicablesYCriticosSeEligenYElPrimeroRecibeSusAmenazas()
        ' Study 138000 is prepared with no extra tables.
        Preparar(138000)
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("SeleccionRiesgosAplicables.aspx", 138000, "04040301")).SinFalla()
        ' Saving with no category checked brings up the no-selection label.
        b.Enviar(boton:="btnGuardar").SinFalla()
        Assert.Contains("lblNoSeleccion", b.Html)
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaCategoria", "138001", "chkCategoria"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaCategoria", "138002", "chkCategoria"), "on"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' Both checked categories become study categories.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioCategoria WHERE idEstudio = 138000")))

        ' On the critical-risks page, rows are found by their description text instead of an id.
        b.Abrir(AuditoriaPrueba.Ruta("SeleccionRiesgosCriticos.aspx", 138000, "04040303")).SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaCategoriaCricica", "Riesgo de crédito", "chkCategoriaCritica"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaCategoriaCricica", "Riesgo operativo", "chkCategoriaCritica"), "on"}}, "btnGuardar").SinFalla()
        ' seleccionCategoria is the column that marks a study category as critical.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioCategoria WHERE idEstudio = 138000 AND seleccionCategoria")))

        b.Abrir(AuditoriaPrueba.Ruta("ListarRiesgosEstudio.aspx", 138000, "04040304")).SinFalla()
        ' The risk row's cell text combines the category id and its description.
        b.Pulsar("lnkEditar", "", AuditoriaPrueba.Fila(b, "gvListaRiesgos", "138001 Riesgo de crédito")).SinFalla()
        ' Both threats linked to category 138001 are offered; column 2 holds their descriptions.
        Assert.Equal({"Fraude interno", "Suplantación"}, b.Filas("gvListaAmenazasRiesgo").Skip(1).Select(Function(f) f(2)))
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaAmenazasRiesgo", "138001", "chkSeleccionarAmenaza"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaAmenazasRiesgo", "138002", "chkSeleccionarAmenaza"), "on"}}, "btnAsignarAmenaza").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' The assigned-threats grid now lists both threats.
        Assert.Equal({"Fraude interno", "Suplantación"}, b.Filas("gvCategoriaAmenazaEstudio").Skip(1).Select(Function(f) f(2)))
        b.Abrir(AuditoriaPrueba.Ruta("ListarRiesgosEstudio.aspx", 138000, "04040304")).SinFalla()
        ' The risks list is reloaded after the assignment.
        Dim riesgos = b.Filas("gvListaRiesgos").Skip(1).ToList()
        ' After the assignment, the first two risks no longer show the same value in their second
        ' column.
        Assert.NotEqual(riesgos(0)(1), riesgos(1)(1))
    End Sub

    ' Tres participantes comparan las dos categorías del estudio; un número par no se acepta y los
    ' votos de la pareja dan los puntajes, porcentajes e impactos (puntajes 2 y 1 de 3: Mayor y
    ' Menor), con que los riesgos críticos se listan por posición.
    <Fact>
    Public Sub ElMetodoDelphiPideParticipantesImparesYCalculaLosPorcentajes()
        ' Impact ranges are added to the setup tables for the Delphi calculation.
        Preparar(138300, "RangoImpacto")
        ' The two study categories are inserted directly, skipping the selection page.
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio) VALUES (138301, 138001, 138300), (138302, 138002, 138300)")
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("MetodoDelphy.aspx", 138300, "04040302")).SinFalla()
        ' Four participants, an even number, is refused and the calculate button does not appear.
        b.Enviar(New Dictionary(Of String, String) From {{"txtNumeroParticipantes", "4"}}, "btnEvaluar").SinFalla()
        Assert.Contains("debe ser impar", b.Texto())
        Assert.DoesNotContain("btnCalcularDatos", b.Html)
        b.Enviar(New Dictionary(Of String, String) From {{"txtNumeroParticipantes", "3"}}, "btnEvaluar").SinFalla()
        ' With two categories there is one pair, and the test expects exactly two vote fields for
        ' it.
        Dim votos = b.Campos().Keys.Where(Function(k) k.Contains("gvDelphy")).ToList()
        Assert.Equal(2, votos.Count)
        ' Votes of 2 and 2 add up to 4, not the 3 participants, so nothing is stored.
        b.Enviar(New Dictionary(Of String, String) From {{votos(0), "2"}, {votos(1), "2"}}, "btnCalcularDatos").SinFalla()
        Assert.Contains("no suman el número de participantes", b.Texto())
        Assert.Equal(0L, CLng(Bd.Valor("SELECT COUNT(*) FROM Delphy WHERE idEstudio = 138300")))
        ' Votes of 2 and 1 add up to 3 and are stored as one Delphi row.
        b.Enviar(New Dictionary(Of String, String) From {{votos(0), "2"}, {votos(1), "1"}}, "btnCalcularDatos").SinFalla()
        Assert.Equal(1L, CLng(Bd.Valor("SELECT COUNT(*) FROM Delphy WHERE idEstudio = 138300")))
        ' The study categories' percentages add up to 100.
        Assert.Equal(100D, CDec(Bd.Valor("SELECT ROUND(SUM(porcentajeObtenido), 4) FROM EstudioCategoria WHERE idEstudio = 138300")))
        ' 2 of 3 votes gives 66.67%; the other category gets 33.33%.
        Assert.Equal(66.67D, CDec(Bd.Valor("SELECT ROUND(MAX(porcentajeObtenido), 2) FROM EstudioCategoria WHERE idEstudio = 138300")))
        ' Saving a Delphi sets the study's evaluation flag.
        Assert.True(CBool(Bd.Valor("SELECT evaluacionDelphy FROM Estudio WHERE idEstudio = 138300")))
        ' Column 2 shows the impact: the higher score is Mayor, the lower Menor.
        Assert.Equal({"Mayor", "Menor"}, b.Filas("gvRiesgos").Skip(1).Select(Function(f) f(2)))
        b.Abrir(AuditoriaPrueba.Ruta("SeleccionRiesgosCriticos.aspx", 138300, "04040303")).SinFalla()
        ' The critical-risks page lists position, description and impact, ordered by position.
        Assert.Equal({"1 Riesgo de crédito Mayor", "2 Riesgo operativo Menor"}, b.Filas("gvListaCategoriaCricica").Skip(1).Select(Function(f) String.Join(" ", f.Skip(1))))
    End Sub

    ' Votos que no suman, dados tras un Delphi guardado, se rechazan sin el mensaje de éxito anterior.
    <Fact>
    Public Sub UnDelphiRechazadoTrasUnoGuardadoNoMuestraElExitoAnterior()
        ' Study 138400 is prepared with the same categories as the previous Delphi test.
        Preparar(138400, "RangoImpacto")
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio) VALUES (138401, 138001, 138400), (138402, 138002, 138400)")
        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("MetodoDelphy.aspx", 138400, "04040302")).SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"txtNumeroParticipantes", "3"}}, "btnEvaluar").SinFalla()
        Dim votos = b.Campos().Keys.Where(Function(k) k.Contains("gvDelphy")).ToList()
        ' A valid set of votes is saved first, so a success message exists.
        b.Enviar(New Dictionary(Of String, String) From {{votos(0), "2"}, {votos(1), "1"}}, "btnCalcularDatos").SinFalla()
        ' Mensaje reads the label's text, which is not empty after the save.
        Assert.NotEqual("", Etapas5y6.Mensaje(b, "lblExito"))
        ' The second set of votes adds up to 4 for 3 participants.
        b.Enviar(New Dictionary(Of String, String) From {{votos(0), "2"}, {votos(1), "2"}}, "btnCalcularDatos").SinFalla()
        Assert.Contains("no suman el número de participantes", b.Texto())
        ' The success label is empty, not left over from the earlier save.
        Assert.Equal("", Etapas5y6.Mensaje(b, "lblExito"))
    End Sub

    <Fact>
    Public Sub ElDelphiGuardadoDaLosPorcentajesDeLasCategoriasYSeReemplazaAlGuardarOtraVez()
        ' The Delphi, impact ranges and study categories are cleared before the study is
        ' recreated.
        Bd.Ejecutar("DELETE FROM Delphy WHERE idEstudio = 138100")
        Bd.Ejecutar("DELETE FROM RangoImpacto WHERE idEstudio = 138100")
        Bd.Ejecutar("DELETE FROM EstudioCategoria WHERE idEstudio = 138100")
        EstudiosPrueba.Crear(138100, 1)
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio) VALUES (138101, 138001, 138100), (138102, 138002, 138100)")
        ' The stage-two service is obtained from the service locator and cast to its interface.
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        ' cuatro participantes: tres ponen la primera categoría sobre la segunda, como la página
        Dim delphi As New Com.Alvozo.Modelo.DsDelphy
        ' The same Delphi is saved twice to check that the second save replaces the first.
        For i As Integer = 1 To 2
            ' Both tables are cleared so each pass sends one vote row and two category rows.
            delphi.TblDelphy.Clear() : delphi.TblEstudioCategoria.Clear()
            Dim voto = delphi.TblDelphy.NewTblDelphyRow()
            ' A horizontal vote of 3 and a vertical vote of 1 make 4 participants.
            voto.idEstudio = 138100 : voto.estIdEstudioCategoria = 138101 : voto.idEstudioCategoria = 138102 : voto.valorHorizontal = 3 : voto.valorVertical = 1
            delphi.TblDelphy.AddTblDelphyRow(voto)
            For Each c In {({138101, 3, 1}), ({138102, 1, 2})}
                Dim cat = delphi.TblEstudioCategoria.NewTblEstudioCategoriaRow()
                ' Percentage is score / ((categories-1) x participants) x 100. With 2 categories
                ' and 4 participants, 3/4 gives 75 and 1/4 gives 25. Positions are 1 and 2.
                cat.idEstudioCategoria = c(0) : cat.puntajeObtenido = c(1) : cat.porcentajeObtenido = c(1) / ((2 - 1) * 4) * 100 : cat.posicionCategoria = c(2)
                delphi.TblEstudioCategoria.AddTblEstudioCategoriaRow(cat)
            Next
            servicio.GuardarDelphy(delphi)
        Next
        Dim guardado = servicio.ConsultarDelphy(138100).TblDelphy
        ' One stored vote row after two saves confirms the replacement.
        Assert.Equal(1, guardado.Count)
        Assert.Equal(3D, guardado(0).valorHorizontal)
        ' The stored percentage matches the 75 computed above.
        Assert.Equal(75D, CDec(Bd.Valor("SELECT porcentajeObtenido FROM EstudioCategoria WHERE idEstudioCategoria = 138101")))
        ' Saving creates the study's impact-range rows, which the test never inserts. The count is
        ' five after two saves, so they are not duplicated.
        Assert.Equal(5L, CLng(Bd.Valor("SELECT COUNT(*) FROM RangoImpacto WHERE idEstudio = 138100")))
        ' The evaluation flag is set by the service save as well.
        Assert.True(CBool(Bd.Valor("SELECT evaluacionDelphy FROM Estudio WHERE idEstudio = 138100")))
    End Sub

    ' Two consultants with a note each on the step, Ana's answered and Beto's pending: Ana's notes button
    ' stays green though the address carries Beto's id; Beto's is red.
    <Fact>
    Public Sub ElBotonDeNotasMuestraLasNotasPendientesDelUsuarioQueEntro()
        ' Notes and link rows are cleared before the users they refer to.
        J14J31.Borrar("DELETE FROM NotasAuditor WHERE idEstudio = 138900", "DELETE FROM UsuarioEstudio WHERE idUsuario IN (138901, 138902)",
                      "DELETE FROM Usuario WHERE idUsuario IN (138901, 138902)")
        ' Study 138900 is prepared with no extra tables.
        Preparar(138900)
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (138901, 'j38ana', 'Ana', 'Rios', true, 1, 19), (138902, 'j38beto', 'Beto', 'Gil', true, 1, 19)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (138901, 138901, 1, 19), (138902, 138902, 1, 19)")
        ' Both notes are on the same step, and each names a different user as modifier.
        Bd.Ejecutar("INSERT INTO NotasAuditor (idMenu, idEmpresa, observacion, estado, fecha, idCreador, idEstudio, idModificador) VALUES ('04040301', 1, 'Revisar las categorías', 'C', getdate(), 1, 138900, 138901), ('04040301', 1, 'Falta el riesgo legal', 'P', getdate(), 1, 138900, 138902)")
        ' The address fixes the user id to the second user's, whichever user logs in.
        Dim ruta = "/SeleccionRiesgosAplicables.aspx?idEmpresa=1&idUsuario=138902&idEstudio=138900&id=04040301"
        ' The regex captures the background-color word on the notes button's input tag.
        Dim colorDeNotas = Function(b As Navegador) Regex.Match(b.Html, "<input[^>]*btnAgregarToDos[^>]*background-color:(\w+)").Groups(1).Value
        ' For the first user, whose note is answered, the button is Green.
        Assert.Equal("Green", colorDeNotas(New Navegador().Entrar("j38ana").Abrir(ruta).SinFalla()))
        ' For the second user, whose note is pending, it is Red.
        Assert.Equal("Red", colorDeNotas(New Navegador().Entrar("j38beto").Abrir(ruta).SinFalla()))
    End Sub

End Class

' J39 Etapa 3: documentación de amenazas (incidentes, segmentos, tipos de riesgo)
<Collection("Sitio")>
Public Class J39_DocumentarAmenazas

    ' Las dos amenazas del riesgo crítico 139201 del estudio 139200; la primera se documenta con
    ' dos activos impactados, y sin ninguno marcado la página lo pide.
    <Fact>
    Public Sub LaAmenazaDelEstudioSeDocumentaConSusActivosImpactados()
        ' Asset and vulnerability links are deleted before the threat rows they hang from.
        Bd.Ejecutar("DELETE FROM EstudioAmenazaActivo WHERE idEstudioAmenaza BETWEEN 139201 AND 139202")
        Bd.Ejecutar("DELETE FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza BETWEEN 139201 AND 139202")
        Bd.Ejecutar("DELETE FROM RiesgoAmenazaEstudio WHERE idRiesgoAmenazaEstudio BETWEEN 139201 AND 139202")
        ' Each entry is a table plus its key column, and the loop appends the shared id range to
        ' each.
        For Each tabla In {"RiesgoAmenaza WHERE idRiesgoAmenaza", "Amenaza WHERE idAmenaza", "CategoriaRiesgo WHERE idCategoriaRiesgo", "ActivoImpactado WHERE idActivo", "Vulnerabilidad WHERE idVulnerabilidad"}
            Bd.Ejecutar("DELETE FROM " & tabla & " BETWEEN 139201 AND 139202")
        Next
        ' Study 139200's setup includes the threat and study-category tables.
        AuditoriaPrueba.Crear(139200, 1, "EstudioAmenaza", "EstudioCategoria")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, descripcionCategoria, idEmpresa) VALUES (139201, 'Riesgo de fraude', 1)")
        ' The study category is inserted already marked critical.
        Bd.Ejecutar("INSERT INTO EstudioCategoria (idEstudioCategoria, idCategoriaRiesgo, idEstudio, seleccionCategoria) VALUES (139201, 139201, 139200, true)")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (139201, 'Fraude interno', 1), (139202, 'Suplantación', 1)")
        Bd.Ejecutar("INSERT INTO RiesgoAmenaza (idRiesgoAmenaza, idAmenaza, idCategoriaRiesgo) VALUES (139201, 139201, 139201), (139202, 139202, 139201)")
        ' Both threats are linked to the study's critical category.
        Bd.Ejecutar("INSERT INTO RiesgoAmenazaEstudio (idRiesgoAmenazaEstudio, idEstudioCategoria, idRiesgoAmenaza) VALUES (139201, 139201, 139201), (139202, 139201, 139202)")
        ' Both threats are inserted as selected study threats.
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa, seleccion) VALUES (139201, 139200, 139201, 1, true), (139202, 139200, 139202, 1, true)")
        ' The asset values are 5,000,000 and 2,000,000.
        Bd.Ejecutar("INSERT INTO ActivoImpactado (idActivo, descripcionActivo, idEmpresa, valorActivo) VALUES (139201, 'Base de clientes', 1, 5000000), (139202, 'Efectivo en caja', 1, 2000000)")
        Bd.Ejecutar("INSERT INTO Vulnerabilidad (idVulnerabilidad, descripcionVulnerabilidad, idEmpresa) VALUES (139201, 'Caja sin arqueo', 1)")
        ' la documentación lee el rango del impacto económico (tipo 1), que la empresa tiene configurado
        Bd.Ejecutar("INSERT INTO TipoImpactoEmpresa (idEmpresa, idTipoImpacto, nombreTipoImpacto, seleccionado) SELECT 1, 1, 'Económico', true WHERE NOT EXISTS (SELECT 1 FROM TipoImpactoEmpresa WHERE idEmpresa = 1 AND idTipoImpacto = 1)")

        Dim b = New Navegador().Entrar().Abrir(AuditoriaPrueba.Ruta("ListarAmenazasEstudio.aspx", 139200, "04040305")).SinFalla()
        ' Column 1 lists the two threats.
        Assert.Equal({"Fraude interno", "Suplantación"}, b.Filas("gvListaAmenaza").Skip(1).Select(Function(f) f(1)))
        ' Row 0 opens the documentation of the first threat.
        b.Pulsar("lnkDocumentar", "", 0).SinFalla()
        Assert.Contains("IdEstudioAmenaza=139201", b.Url.ToString())
        ' Saving with no asset checked shows lblFalta and no success label.
        b.Enviar(boton:="btnGuardaActivo").SinFalla()
        Assert.Contains("lblFalta", b.Html)
        Assert.DoesNotContain("lblExito", b.Html)
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaActivos", "139201", "chkActivo"), "on"},
                                                         {AuditoriaPrueba.Casilla(b, "gvListaActivos", "139202", "chkActivo"), "on"}}, "btnGuardaActivo").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' Both assets are linked to the threat.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = 139201 AND idActivo IN (139201, 139202)")))
        ' The total is 5,000,000 + 2,000,000 = 7,000,000.
        Assert.Equal(7000000D, CDec(Bd.Valor("SELECT valorTotalActivo FROM EstudioAmenaza WHERE idEstudioAmenaza = 139201")))
        ' con activos, la pestaña de vulnerabilidades se abre
        Assert.Contains(Tuple.Create("ctl00$ContenidoPrincipal$MenuPestanas", "1"), b.PostBacks())
        ' guardar la pestaña siguiente en la misma visita vuelve a enviar los activos marcados: cada uno queda una vez
        b.Enviar(objetivo:="MenuPestanas", argumento:="1").SinFalla()
        ' One vulnerability is checked and a frequency is picked in the same send.
        b.Enviar(New Dictionary(Of String, String) From {{AuditoriaPrueba.Casilla(b, "gvListaVulnerabilidades", "139201", "chkVulnerabilidad"), "on"}, {"drpFrecuencia", "4"}}, "btnGuardarVulnerabilidad").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' The assets remain two rows, not four, and one vulnerability is stored.
        Assert.Equal({2L, 1L}, {CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaActivo WHERE idEstudioAmenaza = 139201")), CLng(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = 139201"))})
    End Sub

    ' Estudio 139000 con la amenaza 139001 de la empresa 1, una vulnerabilidad, una frecuencia
    ' (probabilidad 4) y un rango de pérdida (impacto 5) propios.
    Private Shared Sub Preparar()
        ' Incidents and vulnerability links are deleted before the threat and catalog rows.
        Bd.Ejecutar("DELETE FROM IncidenteSeguridad WHERE idEstudioAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM Amenaza WHERE idAmenaza = 139001")
        Bd.Ejecutar("DELETE FROM Vulnerabilidad WHERE idVulnerabilidad = 139001")
        ' The frequency and loss-range rows are removed by their fixed ids.
        Bd.Ejecutar("DELETE FROM FrecuenciaOcurrenciaEmpresa WHERE idFrecuencia = 139001")
        Bd.Ejecutar("DELETE FROM RangoPerdidaEmpresa WHERE idRango = 139001")
        ' Study 139000's setup includes the threat table.
        EstudiosPrueba.Crear(139000, 1, "EstudioAmenaza")
        Bd.Ejecutar("INSERT INTO Amenaza (idAmenaza, descripcionAmenaza, idEmpresa) VALUES (139001, 'Fraude interno', 1)")
        Bd.Ejecutar("INSERT INTO Vulnerabilidad (idVulnerabilidad, descripcionVulnerabilidad, idEmpresa) VALUES (139001, 'Claves compartidas', 1)")
        ' The frequency has probability 4 and 12 occurrences a year.
        Bd.Ejecutar("INSERT INTO FrecuenciaOcurrenciaEmpresa (idFrecuencia, idEmpresa, idProbabilidad, numeroVecesAno) VALUES (139001, 1, 4, 12)")
        ' The loss range has impact 5 and runs from 0 to 100.
        Bd.Ejecutar("INSERT INTO RangoPerdidaEmpresa (idRango, idEmpresa, idImpacto, valorInicial, valorFinal) VALUES (139001, 1, 5, 0, 100)")
        ' The study threat is inserted with no inherent risk, which the failing save must leave
        ' that way.
        Bd.Ejecutar("INSERT INTO EstudioAmenaza (idEstudioAmenaza, idEstudio, idAmenaza, idEmpresa) VALUES (139001, 139000, 139001, 1)")
    End Sub

    <Fact>
    Public Sub LaFrecuenciaYElRangoDanElRiesgoInherenteDeLaMatrizYSinVulnerabilidadNoSeGuarda()
        Preparar()
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        ' A single study-threat row is built as the page would fill it.
        Dim amenaza As New DsEstudioAmenaza
        Dim fila = amenaza.TblEstudioAmenaza.NewTblEstudioAmenazaRow()
        fila.idEstudioAmenaza = 139001 : fila.idEstudio = 139000 : fila.idAmenaza = 139001 : fila.idEmpresa = 1
        ' The row's inherent risk is set to 0, yet the service computes the real value from
        ' frequency and range.
        fila.consecuenciaOrganizacion = "Pérdida de recursos" : fila.idRiesgoInherente = 0 : fila.idFrecuencia = 139001
        fila.idRango = 139001 : fila.valorTotalActivo = 0 : fila.idTipoRiesgo = 0
        amenaza.TblEstudioAmenaza.AddTblEstudioAmenazaRow(fila)
        Dim vulnerabilidades As New DsEstudioAmenazaVulnerabilidad
        ' The same call is used for the failing and the succeeding save; only the vulnerabilities
        ' dataset changes in between.
        Dim guardar = Sub() servicio.GuardarDocumentacionAmenaza(amenaza, vulnerabilidades, New DsEstudioAmenazaAgente, New DsEstudioAmenazaActivo, New DsEstudioAmenazaArea, New DsEstudioAmenazaEscenario, "Vulnerabilidad")

        ' With no vulnerability, the save throws.
        Assert.Throws(Of ExceptionLogicaNegocio)(guardar)
        ' The inherent risk stays null, so nothing was written before the failure.
        Assert.True(IsDBNull(Bd.Valor("SELECT idRiesgoInherente FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))

        Dim v = vulnerabilidades.TblEstudioAmenazaVulnerabilidad.NewTblEstudioAmenazaVulnerabilidadRow()
        ' An id of 0 marks the vulnerability link as new.
        v.idEstudioAmenazaVulnerabilidad = 0 : v.idVulnerabilidad = 139001 : v.idEstudioAmenaza = 139001 : v.seleccionado = True
        vulnerabilidades.TblEstudioAmenazaVulnerabilidad.AddTblEstudioAmenazaVulnerabilidadRow(v)
        guardar()
        ' probabilidad 4 e impacto 5 dan el riesgo 4 de la matriz de criticidad
        Assert.Equal(4, CInt(Bd.Valor("SELECT idRiesgoInherente FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))
        ' The frequency id is stored as given.
        Assert.Equal(139001, CInt(Bd.Valor("SELECT idFrecuencia FROM EstudioAmenaza WHERE idEstudioAmenaza = 139001")))
        ' One vulnerability link is stored.
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM EstudioAmenazaVulnerabilidad WHERE idEstudioAmenaza = 139001")))
    End Sub

    <Fact>
    Public Sub UnIncidenteRepetidoEnLaMismaAmenazaSeRechaza()
        ' The shared threat setup runs first.
        Preparar()
        Dim servicio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        ' The lambda builds a one-row incident dataset. An id of 0 means new, and any other id
        ' refers to an existing incident.
        Dim nuevo = Function(descripcion As String, id As Integer)
                        Dim ds As New DsIncidenteSeguridad
                        ds.TblIncidenteSeguridad.AddTblIncidenteSeguridadRow(ds.TblIncidenteSeguridad.NewTblIncidenteSeguridadRow())
                        ds.TblIncidenteSeguridad(0).idIncidenteSeguridad = id : ds.TblIncidenteSeguridad(0).idEstudioAmenaza = 139001
                        ds.TblIncidenteSeguridad(0).descripcionIncidente = descripcion : ds.TblIncidenteSeguridad(0).fechaOcurrencia = New DateTime(2025, 11, 3)
                        Return ds
                    End Function
        ' Two different descriptions are saved for the same threat.
        servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", 0))
        servicio.GuardarIncidenteSeguridad(nuevo("Cheque adulterado", 0))
        ' A new incident repeating an existing description on the same threat is refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", 0)))

        Dim incidentes = servicio.ConsultarIncidentesAmenaza(139001).TblIncidenteSeguridad
        ' Still two incidents after the refusal.
        Assert.Equal(2, incidentes.Count)
        ' el mismo incidente se puede guardar otra vez con su descripción
        servicio.GuardarIncidenteSeguridad(nuevo("Retiro no autorizado", incidentes(0).idIncidenteSeguridad))
        ' Deleting the second listed incident leaves one.
        servicio.EliminarIncidenteSeguridad(incidentes(1).idIncidenteSeguridad)
        Dim quedan = servicio.ConsultarIncidentesAmenaza(139001).TblIncidenteSeguridad
        Assert.Equal(1, quedan.Count)
        ' The incident left is the one with the repeated description.
        Assert.Equal("Retiro no autorizado", quedan(0).descripcionIncidente)
    End Sub

End Class

' Auditorías de prueba de las etapas 1 a 3: el estudio con los estados de etapa y de menú que
' ListarAuditoriasE1 le da al crearlo, la ruta con que el menú abre cada paso y las casillas de
' las grillas por el texto de su fila.
Friend NotInheritable Class AuditoriaPrueba

    ''' <summary>
    ''' The menu states are deleted first, so the ActualizarEstados call at the end is the only
    ''' state recorded for the study.
    ''' </summary>
    Friend Shared Sub Crear(ByVal idEstudio As Integer, ByVal idTipoEstudio As Integer, ByVal ParamArray tablas() As String)
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", idEstudio)
        ' The table names pass straight through to the shared study setup.
        EstudiosPrueba.Crear(idEstudio, idTipoEstudio, tablas)
        ' The study is reset to not finished, with fixed states for stages 5 to 7.
        Bd.Ejecutar("UPDATE Estudio SET EstadoE5 = 'PI', EstadoE6 = 'PI', EstadoE7 = 'PI', terminado = false WHERE idEstudio = @p0", idEstudio)
        ' The menu is marked starting from the stage and first step ids passed here.
        Call New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao().ActualizarEstados(1, idEstudio, "T", "0404", "0404010101")
    End Sub

    ''' <summary>
    ''' The company and user are always 1. For example, Ruta("X.aspx", 5, "04") gives
    ''' "/X.aspx?idEmpresa=1&amp;idUsuario=1&amp;idEstudio=5&amp;id=04".
    ''' </summary>
    Friend Shared Function Ruta(ByVal pagina As String, ByVal idEstudio As Integer, ByVal idMenu As String) As String
        Return "/" & pagina & "?idEmpresa=1&idUsuario=1&idEstudio=" & idEstudio & "&id=" & idMenu
    End Function

    ' La fila (desde 0, sin el encabezado) de la grilla que tiene una celda con ese texto.
    Friend Shared Function Fila(ByVal b As Navegador, ByVal grilla As String, ByVal texto As String) As Integer
        ' The index counts the header as row 0. The row's cells must contain the text as a whole
        ' cell.
        Dim i = b.Filas(grilla).FindIndex(Function(f) f.Contains(texto))
        ' Both the header (0) and a missing row (-1) fail the check.
        Assert.True(i > 0, texto & " no está en " & grilla)
        ' Subtracting one gives the data-row index that Pulsar uses.
        Return i - 1
    End Function

    ' El control de esa fila, como lo nombra el formulario.
    Friend Shared Function Casilla(ByVal b As Navegador, ByVal grilla As String, ByVal texto As String, ByVal control As String) As String
        ' The first data row is named ctl02, so row index 0 becomes "grid$ctl02$control", and
        ' index 8 becomes "ctl10".
        Return grilla & "$ctl" & (Fila(b, grilla, texto) + 2).ToString("00") & "$" & control
    End Function

End Class
