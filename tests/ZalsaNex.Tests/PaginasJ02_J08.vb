Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

' J02 Inicio: lista de empresas, edición de empresa, empresas auditadas
<Collection("Sitio")>
Public Class J02_Empresas

    ''' <summary>
    ''' Resolved once for the class through the service locator, and shared by its service-level
    ''' tests. Those tests call the business layer directly, without going through the pages.
    ''' </summary>
    Private Shared ReadOnly Servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

    ''' <summary>
    ''' Builds a one-row company dataset for GuardarEmpresa. idEmpresa 0 stands for a new company,
    ''' and the service returns the id it gets. To edit instead, a test overwrites idEmpresa with an
    ''' existing id, as the tests below do. Every other column gets a fixed value, so only the name
    ''' and the code differ between companies.
    ''' </summary>
    Friend Shared Function Nueva(ByVal nombre As String, ByVal codigo As String) As DsEmpresa
        Dim ds As New DsEmpresa
        Dim fila = ds.TblEmpresa.NewTblEmpresaRow()
        ' The name and code are the fields whose repetition the service refuses. An empty code is
        ' still accepted for a single company, as the test that removes a company shows.
        fila.idEmpresa = 0 : fila.nombreEmpresa = nombre : fila.codigo = codigo : fila.descripcionEmpresa = "Prueba"
        ' Type 2, sector 1 and method 1 are fixed. The list test below expects sector 1 to be
        ' shown as "Financiero". The removal test changes only idMetodo to provoke its refusal.
        fila.idTipoEmpresa = 2 : fila.idSector = 1 : fila.idMetodo = 1 : fila.logo = ""
        fila.fechaConstitucion = New Date(2001, 2, 3) : fila.direccionPrincipal = "Calle 1" : fila.telefono = "555" : fila.ciudad = "Bogotá"
        ds.TblEmpresa.AddTblEmpresaRow(fila)
        Return ds
    End Function

    ''' <summary>
    ''' Clears whatever an earlier run left behind, so each test starts from the same state. Every
    ''' J02 company is found by its 'J02 ' name prefix. The areas and studies are found by the id
    ''' range the tests reserve for them.
    ''' </summary>
    Private Shared Sub Limpiar()
        ' Areas and studies go before the companies. This way no leftover from an interrupted run
        ' is still attached to a company when the companies are deleted.
        Bd.Ejecutar("DELETE FROM AreaOrganizacional WHERE idArea BETWEEN 102000 AND 102999")
        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio BETWEEN 102000 AND 102999")
        Bd.Ejecutar("DELETE FROM Empresa WHERE nombreEmpresa LIKE 'J02 %'")
    End Sub

    ' The user's list opens a company for editing; two new companies are entered through the edit page
    ' (the founding date may stay empty), a repeated name is refused with the service's message.
    <Fact>
    Public Sub LaListaAbreLaEmpresaYLaPaginaGuardaEmpresasNuevasSinRepetirNombre()
        ' Runs first because both the page and the repeated-name check count every company whose
        ' name starts with 'J02 '.
        Limpiar()
        ' Entrar lands on the page the login leads to. Its grid gvEmpresa is flattened cell by
        ' cell to find the main company anywhere in it.
        Dim b = New Navegador().Entrar().SinFalla()
        Assert.Contains("Empresa principal", b.Filas("gvEmpresa").SelectMany(Function(f) f))
        ' No index is given, so Pulsar takes the first lnkEditar postback in page order. That is
        ' the first row's edit link.
        b.Pulsar("lnkEditar").SinFalla()
        Assert.Contains("EditarEmpresa.aspx?idEmpresa=1", b.Url.ToString())
        ' Campos keys are full control names, so the master page's container prefix is written out
        ' here.
        Assert.Equal("Empresa principal", b.Campos()("ctl00$ContenidoPrincipal$txtNombreEmpresa"))

        ' Collects the ids of the two companies in creation order, as read back from the database
        ' by name. ids(1) is therefore the company the page holds after the loop.
        Dim ids As New List(Of Integer)
        For Each nombre In {"J02 Alfa", "J02 Beta"}
            ' A fresh form is opened for each company. Without an idEmpresa in the query, the page
            ' saves a new company.
            b.Abrir("/Configuracion/EditarEmpresa.aspx?idUsuario=1").SinFalla()
            ' txtFechaC is posted empty on purpose: the founding date is optional. The three lists
            ' are set explicitly so the posted values do not depend on which option the page
            ' preselects.
            b.Enviar(New Dictionary(Of String, String) From {{"txtNombreEmpresa", nombre}, {"txtFechaC", ""}, {"txtCiudad", "Cali"},
                                                             {"drpTipoE", "2"}, {"drpSectorE", "1"}, {"drpMetodo", "1"}}, "btnAgregar").SinFalla()
            ' The success label's control id is only present in the HTML after a save the page
            ' accepts.
            Assert.Contains("lblExito", b.Html)
            ids.Add(CInt(Bd.Valor("SELECT idEmpresa FROM Empresa WHERE nombreEmpresa = @p0", nombre)))
        Next
        ' saved again from the page that just created it: the same company, edited
        b.Enviar(New Dictionary(Of String, String) From {{"txtTelefono", "777"}}, "btnAgregar").SinFalla()
        ' Only txtTelefono was overridden. Every other field is posted as the page rendered it, so
        ' the company stays the same one (ids(1)).
        Assert.Equal("777", CStr(Bd.Valor("SELECT telefono FROM Empresa WHERE idEmpresa = @p0", ids(1))))
        ' a company saved without a logo keeps none: its edit page opens and saves it, twice
        For Each tel In {"801", "802"}
            ' This time the page is opened by idEmpresa, which loads the first company for
            ' editing. It is reopened for each save.
            b.Abrir("/Configuracion/EditarEmpresa.aspx?idEmpresa=" & ids(0) & "&idUsuario=1").SinFalla()
            b.Enviar(V("txtTelefono", tel), "btnAgregar").SinFalla()
            ' The query matches only while logo is still NULL. If a save wrote a logo, the value
            ' would come back Nothing and the assertion would fail.
            Assert.Equal(tel, CStr(Bd.Valor("SELECT telefono FROM Empresa WHERE idEmpresa = @p0 AND logo IS NULL", ids(0))))
        Next

        ' A new-company form again, with a name already taken by ids(0).
        b.Abrir("/Configuracion/EditarEmpresa.aspx?idUsuario=1")
        ' Fields such as the city are not overridden, so they are posted as the new form rendered
        ' them.
        b.Enviar(New Dictionary(Of String, String) From {{"txtNombreEmpresa", "J02 Alfa"}, {"drpTipoE", "2"}, {"drpSectorE", "1"}, {"drpMetodo", "1"}}, "btnAgregar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Contains("lblErrorCargueArchivos", b.Html)
        ' The service's refusal reaches the page as text under an error label. The full message,
        ' including the repeated name, is checked.
        Assert.Contains("Error: Empresa repetida por nombre: J02 Alfa", b.Texto())
        ' Still exactly the two companies created earlier: the refused save added no row.
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM Empresa WHERE nombreEmpresa LIKE 'J02 %'")))
    End Sub

    ' Two company managers, each related to one company: the list shows the signed-in one's company, also
    ' when the URL names the other user.
    <Fact>
    Public Sub LaListaMuestraLasEmpresasDelUsuarioQueIngreso()
        ' Removes this test's users and company. Their UsuarioEstudio links go first, then the
        ' users, then the company. It runs before the test to clear leftovers and again in
        ' Finally.
        Dim borrar = Sub()
                         Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (102901, 102902)")
                         Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario IN (102901, 102902)")
                         Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa = 102901")
                     End Sub
        borrar()
        Try
            ' A second company that only the second manager is related to. Its presence in the
            ' list would show the list followed the URL's user instead of the session.
            Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (102901, 'Filial de J02', false)")
            ' Each array holds the user id, the login and the company the UsuarioEstudio row
            ' points at. The first manager gets company 1, the second gets the new company 102901.
            ' Both get profile 14 and Usuario.idEmpresa 1.
            For Each u In {({102901, "j02gestor1", 1}), ({102902, "j02gestor2", 102901})}
                Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (@p0, @p1, 'Ana', 'Ruiz', true, 1, 14)", u(0), u(1))
                ' The UsuarioEstudio row reuses the user's id as its own key (@p0 twice), so the
                ' two ids never collide.
                Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (@p0, @p0, @p1, 14)", u(0), u(2))
            Next
            Dim b = New Navegador().Entrar("j02gestor1").SinFalla()
            ' Skip(1) drops the header row, and f(2) is each row's third cell, the company name.
            ' Exactly one row must be there: the signed-in manager's company.
            Assert.Equal({"Empresa principal"}, b.Filas("gvEmpresa").Skip(1).Select(Function(f) f(2)))
            ' The query names the second manager, whose company is 102901. The list must still
            ' show only the first manager's company.
            b.Abrir("/Configuracion/ListarEmpresas.aspx?idUsuario=102902").SinFalla()
            Assert.Equal({"Empresa principal"}, b.Filas("gvEmpresa").Skip(1).Select(Function(f) f(2)))
        Finally
            ' Runs even when an assertion fails, so the fixed ids are free for the next run.
            borrar()
        End Try
    End Sub

    ' From the new-company form a company type (Adicionar tipo) and a sector (Ver sectores) are added on their
    ' pages, a repeated name refused there, and each is in the form's list after Volver.
    <Fact>
    Public Sub ElFormularioDeEmpresaAgregaTiposYSectoresSinRepetirNombre()
        ' Both tables are cleared of the name this test adds, so the add step is not itself
        ' refused as a repeat on a second run.
        Bd.Ejecutar("DELETE FROM TipoEmpresa WHERE nombreTipoEmpresa = 'J02 Nuevo'")
        Bd.Ejecutar("DELETE FROM SectorEconomico WHERE nombreSector = 'J02 Nuevo'")
        Dim b = New Navegador().Entrar().SinFalla()
        ' Each Split gives six words: the button that opens the sub-page, its name box, its add
        ' button, its back button, the list on the company form, and an existing name the page
        ' must refuse. The first group is for company types, the second for sectors.
        For Each p In {Split("btnAdicionarTE txtNombreTipoE btnAgregarTE btnVolverTE drpTipoE Auditada"),
                       Split("btnVerSE txtNombreSectorE btnAgregarSE btnVolverSE drpSectorE Financiero")}
            b.Abrir("/Configuracion/EditarEmpresa.aspx?idUsuario=1").SinFalla()
            ' Pressing the opening button with no values posts the form as rendered and moves to
            ' the type or sector page.
            b.Enviar(boton:=p(0)).SinFalla()
            ' p(5) names a type or sector expected to exist already. The page's answer must
            ' contain "repetido" instead of saving it.
            Assert.Contains("repetido", b.Enviar(V(p(1), p(5)), p(2)).SinFalla().Texto())
            ' The new name is added, and the test relies on the page accepting it because of the
            ' cleanup above.
            b.Enviar(V(p(1), "J02 Nuevo"), p(2)).SinFalla()
            ' Volver brings back the company form, whose list p(4) must now carry the new name as
            ' an option's text (Item2).
            b.Enviar(boton:=p(3)).SinFalla()
            Assert.Contains(b.Opciones(p(4)), Function(o) o.Item2 = "J02 Nuevo")
        Next
    End Sub

    ''' <summary>
    ''' Same rules as the page test, checked on the service alone: new ids differ, a name or a code
    ''' already used by another company is refused, and a save under a company's own id is an edit.
    ''' </summary>
    <Fact>
    Public Sub LasEmpresasGuardadasSeListanConSuSectorYNoSeRepitenNombreNiCodigo()
        Limpiar()
        ' GuardarEmpresa returns the new company's id, converted here to compare it and to load
        ' the company later.
        Dim id1 = CInt(Servicio.GuardarEmpresa(Nueva("J02 Alfa", "J02A")))
        Dim id2 = CInt(Servicio.GuardarEmpresa(Nueva("J02 Beta", "J02B")))
        Assert.NotEqual(id1, id2)

        Dim lista = Servicio.ConsultarEmpresaE1()
        ' A DataTable.Select filter, so LIKE here is the DataSet's own pattern syntax, not SQL.
        Dim mias = lista.TblEmpresa.Select("nombreEmpresa LIKE 'J02 %'")
        Assert.Equal(2, mias.Length)
        ' Nueva gives every company sector 1, and the listing must show it by name through the
        ' nombreSector column that ConsultarEmpresaE1 adds.
        Assert.All(mias, Sub(f) Assert.Equal("Financiero", CStr(f("nombreSector"))))
        Assert.Equal("J02B", Servicio.CargarEmpresa(id2).TblEmpresa(0).codigo)

        ' The second call repeats only the code of J02 Alfa under a new name. So a repeated name
        ' and a repeated code are each refused on their own.
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(Nueva("J02 Alfa", "J02C")))
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(Nueva("J02 Gamma", "J02A")))
        ' saving a company again under its own name and code is an edit
        Dim editada = Nueva("J02 Alfa", "J02A")
        ' Same name and code as the first company, but carrying its id: the service must treat
        ' this as an update, not a duplicate.
        editada.TblEmpresa(0).idEmpresa = id1 : editada.TblEmpresa(0).telefono = "777"
        ' An edit returns the id it was given rather than a new one.
        Assert.Equal(id1, CInt(Servicio.GuardarEmpresa(editada)))
        Assert.Equal("777", Servicio.CargarEmpresa(id1).TblEmpresa(0).telefono)
    End Sub

    <Fact>
    Public Sub UnaEmpresaConAreasOEstudiosNoSeEliminaYConEstudiosNoCambiaDeMetodo()
        ' The company is saved without a code. The refusals below then come only from its areas
        ' and studies.
        Limpiar()
        Dim id = CInt(Servicio.GuardarEmpresa(Nueva("J02 Delta", "")))
        ' The area id is inside the range Limpiar clears, so a failed run leaves nothing behind.
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (102001, 'Area J02', @p0)", id)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Servicio.EliminarEmpresa(id))
        Bd.Ejecutar("DELETE FROM AreaOrganizacional WHERE idArea = 102001")
        ' The area is gone, and a study alone must block the removal.
        Bd.Ejecutar("INSERT INTO Estudio (idEstudio, idEmpresa) VALUES (102001, @p0)", id)
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() Servicio.EliminarEmpresa(id))
        Dim otroMetodo = Nueva("J02 Delta", "")
        ' The same company under its own id with only the method changed from 1 to 2. While a
        ' study exists, this save must be refused.
        otroMetodo.TblEmpresa(0).idEmpresa = id : otroMetodo.TblEmpresa(0).idMetodo = 2
        Assert.Throws(Of ExceptionLogicaNegocio)(Function() Servicio.GuardarEmpresa(otroMetodo))

        ' With no area and no study left, the removal goes through. Loading the id afterwards
        ' yields an empty table.
        Bd.Ejecutar("DELETE FROM Estudio WHERE idEstudio = 102001")
        Servicio.EliminarEmpresa(id)
        Assert.Equal(0, Servicio.CargarEmpresa(id).TblEmpresa.Count)
    End Sub

End Class

' J03 Seguridad: usuarios, perfiles por empresa, cambio de contraseña
<Collection("Sitio")>
Public Class J03_Usuarios

    ''' <summary>
    ''' Shared by the service-level user tests, resolved once for the class.
    ''' </summary>
    Private Shared ReadOnly Servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

    ''' <summary>
    ''' Builds a user dataset for GuardarUsuario. id 0 means a new user. clave is the plain
    ''' password, which the service stores encrypted. The cedula is derived from the login, so each
    ''' login has its own cedula.
    ''' </summary>
    Private Shared Function Usuario(ByVal id As Integer, ByVal login As String, ByVal clave As String, ByVal ParamArray empresas() As Integer) As DsUsuario
        Dim ds As New DsUsuario
        Dim u = ds.TblUsuario.NewTblUsuarioRow()
        u.idUsuario = id : u.login = login : u.nombreUsuario = "Ana" : u.apellidoUsuario = "Prueba" : u.cedula = "J03-" & login
        ' Zero for profile, company, area and office, and a password that expires after 30 days.
        ' The expiry test below finds a reset password dated exactly that far back.
        u.idPerfil = 0 : u.idEmpresa = 0 : u.idArea = 0 : u.idOficina = 0 : u.email = " " : u.vencimientoPassword = 30
        u.activo = True : u.password = clave
        ds.TblUsuario.AddTblUsuarioRow(u)
        ' A UsuarioEstudio row is written for both companies, always with profile 13. Only the
        ' companies passed in empresas are selected. For example, Usuario(0, "x", "c", 1) selects
        ' company 1 and leaves 103001 unselected.
        For Each empresa In {1, 103001}
            Dim ue = ds.TblUsuarioEstudio.NewTblUsuarioEstudioRow()
            ue.idEmpresa = empresa : ue.idUsuario = id : ue.idPerfil = 13 : ue.seleccion = empresas.Contains(empresa)
            ds.TblUsuarioEstudio.AddTblUsuarioEstudioRow(ue)
        Next
        Return ds
    End Function

    ' Two users are entered through EditarUsuario (a repeated cedula is refused), listed by ListarUsuarios,
    ' and one of them gets another company with another profile through UsuarioEmpresa.
    <Fact>
    Public Sub LosUsuariosSeCreanDesdeSuPaginaSinRepetirCedulaYRecibenOtraEmpresa()
        ' Deletes every j03 user with its company links, then recreates company 103001 so the
        ' UsuarioEmpresa step has it to offer.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login LIKE 'j03%')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login LIKE 'j03%'")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa = 103001")
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, pertenecePlan) VALUES (103001, 'Filial J03', false)")
        Dim b = New Navegador().Entrar().SinFalla()
        ' The page is opened with admin's ids and a menu id, the way the menu links it.
        b.Abrir("/ListarUsuarios.aspx?idEmpresa=1&idUsuario=1&id=040101").SinFalla()
        b.Enviar(boton:="btnAgregarUsuario").SinFalla()
        ' The main company's row in the assignment grid gives its naming container, for example
        ' row 0 gives ctl02. Its chkEmpresa box is then ticked for each new user.
        Dim principal = Paginas.Ctl(Paginas.FilaCon(b, "gvEmpresaAsignada", "Empresa principal"))
        ' Opens a fresh EditarUsuario form for each user and posts every required field. Only the
        ' login and the cedula vary, and the result page is returned for the caller to check.
        Dim nuevo = Function(login As String, cedula As String)
                        b.Abrir("/EditarUsuario.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
                        Return b.Enviar(New Dictionary(Of String, String) From {{"txtLogin", login}, {"txtNombreUsuario", "Ana"}, {"txtApellidoUsuario", "Prueba"},
                                        {"txtCedula", cedula}, {"txtPassword", "clave1"}, {"txtRepitaPassword", "clave1"}, {"drpPerfil", "3"},
                                        {"gvEmpresaAsignada$" & principal & "$chkEmpresa", "on"}}, "btnAceptar").SinFalla()
                    End Function
        Assert.Contains("lblExito", nuevo("j03ana", "J03-1").Html)
        Assert.Contains("lblExito", nuevo("j03pedro", "J03-2").Html)
        ' A new login with the cedula already used by j03ana must be refused with a message, and
        ' no third user may be stored.
        Assert.DoesNotContain("lblExito", nuevo("j03otro", "J03-1").Html)
        Assert.Contains("Usuario repetido", b.Texto())
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM Usuario WHERE login LIKE 'j03%'")))

        b.Abrir("/ListarUsuarios.aspx?idEmpresa=1&idUsuario=1&id=040101").SinFalla()
        Assert.True(Paginas.FilaCon(b, "gvListaUsuario", "j03pedro") >= 0)
        ' FilaCon's data-row index doubles as the index of the row's lnkEditar postback. This
        ' holds because each row has one such link in page order.
        b.Pulsar("lnkEditar", "", Paginas.FilaCon(b, "gvListaUsuario", "j03ana")).SinFalla()
        Assert.Equal("J03-1", b.Campos()("ctl00$ContenidoPrincipal$txtCedula"))
        ' From the edit page, the company assignment page opens for the same user. Its grid must
        ' already list the main company ticked at creation.
        b.Enviar(boton:="btnAsignarEmpresa").SinFalla()
        Assert.Contains("UsuarioEmpresa.aspx", b.Url.ToString())
        Assert.Contains("Empresa principal", b.Filas("gvListaEmpresa").SelectMany(Function(f) f))
        b.Enviar(boton:="btnAsignar").SinFalla()
        ' The company recreated at the start is offered in the list of companies to assign.
        Assert.Contains(b.Opciones("drpEmpresa"), Function(o) o.Item1 = "103001")
        b.Enviar(New Dictionary(Of String, String) From {{"drpEmpresa", "103001"}, {"drpPerfil", "6"}}, "btnGuarda").SinFalla()
        Assert.Contains("Filial J03", b.Filas("gvListaEmpresa").SelectMany(Function(f) f))
        ' Company and profile are stored together in UsuarioEstudio: the user gets 103001 with
        ' profile 6, not the form's default.
        Assert.Equal(6, CInt(Bd.Valor("SELECT ue.idPerfil FROM UsuarioEstudio ue JOIN Usuario u ON u.idUsuario = ue.idUsuario WHERE u.login = 'j03ana' AND ue.idEmpresa = 103001")))
    End Sub

    ' A user deleted from ListarUsuarios leaves the list, and the other users stay in it.
    <Fact>
    Public Sub ElUsuarioEliminadoSaleDeLaListaYLosDemasSiguen()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login = 'j03eva')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login = 'j03eva'")
        ' Saved through the service, with company 1 selected. The second argument is the user who
        ' saves, here admin (1).
        Servicio.GuardarUsuario(Usuario(0, "j03eva", "clave1", 1), 1)
        Dim b = New Navegador().Entrar().Abrir("/ListarUsuarios.aspx?idEmpresa=1&idUsuario=1&id=040101").SinFalla()
        ' Deletes through the page by clicking the link in the row that holds the login, so no
        ' other user is picked by position.
        b.Pulsar("lnkEliminar", "", Paginas.FilaCon(b, "gvListaUsuario", "j03eva")).SinFalla()
        Assert.DoesNotContain(b.Filas("gvListaUsuario"), Function(f) f.Contains("j03eva"))
        ' admin is still listed: only the clicked row went away.
        Assert.True(Paginas.FilaCon(b, "gvListaUsuario", "admin") >= 0)
    End Sub

    ' A user who is neither administrator nor profile 13 finds only his own record in ListarUsuarios, even
    ' when the page's address carries another user's id, and no row of it offers him his profiles.
    <Fact>
    Public Sub ElUsuarioRestringidoSoloSeVeASiMismoAunqueLaDireccionTraigaOtroUsuario()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario = 103901")
        Bd.Ejecutar("DELETE FROM Usuario WHERE idUsuario = 103901")
        ' A user with profile 18, linked to companies 1 and 2 with that profile. It is neither an
        ' administrator nor profile 13.
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (103901, 'j03lectora', 'Eva', 'Paz', true, 1, 18)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (103901, 103901, 1, 18), (103902, 103901, 2, 18)")
        ' The URL carries admin's idUsuario=1, and the session is the restricted user's. The list
        ' must follow the session.
        Dim b = New Navegador().Entrar("j03lectora").Abrir("/ListarUsuarios.aspx?idEmpresa=1&idUsuario=1&id=040101").SinFalla()
        ' Every cell of every data row is flattened, so a login is found whichever column holds
        ' it.
        Dim logins = b.Filas("gvListaUsuario").Skip(1).SelectMany(Function(f) f).ToList()
        Assert.Contains("j03lectora", logins)
        Assert.DoesNotContain("admin", logins)
        ' No row renders the profile link, so its id appears nowhere in the HTML.
        Assert.DoesNotContain("lnkPerfil", b.Html)
    End Sub

    ' Contrasena: a user who changes his own password gets it dated now; an administrator who
    ' resets another's leaves it already expired, so the user must change it at the next login
    <Fact>
    Public Sub LaClavePropiaQuedaVigenteYLaQueCambiaOtroQuedaVencida()
        ' Starts from no j03luis user, then creates it with company 1 selected and keeps its new
        ' id.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login = 'j03luis')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login = 'j03luis'")
        Dim id = Servicio.GuardarUsuario(Usuario(0, "j03luis", "inicial1", 1), 1)
        ' Reads the stored row again on each call, so every assertion sees what the last save
        ' wrote.
        Dim leer = Function() New DaoUsuario().ConsultarUsuarioPoridUsuario(id).TblUsuario(0)

        ' No company is selected. The second argument is the user's own id, which makes this the
        ' user's own change.
        Servicio.GuardarUsuario(Usuario(id, "j03luis", "propia22"), id)
        ' The stored password equals Encriptar of the plain text keyed by the login, so the test
        ' compares it with that expected value.
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("propia22", "j03luis"), leer().password)
        ' Within a minute of now either way: an own change is dated at the moment of saving.
        Assert.InRange((Date.Now - leer().fechaUltimoCambioPassword).TotalMinutes, -1, 1)

        ' The same user saved by admin (1): a reset of someone else's password.
        Servicio.GuardarUsuario(Usuario(id, "j03luis", "reset333"), 1)
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("reset333", "j03luis"), leer().password)
        ' Dated about 30 days back, which equals vencimientoPassword = 30 from the builder. So the
        ' password is already due, and debeCambiarPassword is set.
        Assert.InRange((Date.Now - leer().fechaUltimoCambioPassword).TotalDays, 29.9, 30.1)
        Assert.True(leer().debeCambiarPassword)
    End Sub

    ' EditarUsuario: an administrator gives another user a new login and password in one save; the
    ' user's own change afterwards leaves no change pending
    <Fact>
    Public Sub ElLoginYLaClaveCambianJuntosYLaClavePropiaNoQuedaPendiente()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login IN ('j03marta', 'j03marta2'))")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login IN ('j03marta', 'j03marta2')")
        ' Created by admin under the old login, then renamed and given a new password in a single
        ' save, also by admin.
        Dim id = Servicio.GuardarUsuario(Usuario(0, "j03marta", "inicial1", 1), 1)
        Dim leer = Function() New DaoUsuario().ConsultarUsuarioPoridUsuario(id).TblUsuario(0)
        Servicio.GuardarUsuario(Usuario(id, "j03marta2", "nueva222"), 1)
        ' The expected value is encrypted with the new login. Both the password and its key
        ' changed in the same save.
        Assert.Equal(Com.Alvozo.Comunes.Crypto.Encriptar("nueva222", "j03marta2"), leer().password)
        ' The user's own save after the admin's reset must clear the pending change flag.
        Servicio.GuardarUsuario(Usuario(id, "j03marta2", "propia33"), id)
        Assert.False(leer().debeCambiarPassword)
    End Sub

    ' A user saved with no area or office (stored as NULL) reads back area and office 0
    <Fact>
    Public Sub UnUsuarioSinAreaNiOficinaSeLeeConCero()
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idUsuario IN (SELECT idUsuario FROM Usuario WHERE login = 'j03sinarea')")
        Bd.Ejecutar("DELETE FROM Usuario WHERE login = 'j03sinarea'")
        ' Creates the user through the service and reads the stored row back at once by the id
        ' GuardarUsuario returns.
        Dim fila = New DaoUsuario().ConsultarUsuarioPoridUsuario(Servicio.GuardarUsuario(Usuario(0, "j03sinarea", "inicial1", 1), 1)).TblUsuario(0)
        ' Both are read back as 0, matching the zeros the builder sent.
        Assert.Equal(0, fila.idArea)
        Assert.Equal(0, fila.idOficina)
    End Sub

End Class

' J04 Menús de planeación, años fiscales, estado de las auditorías planeadas
<Collection("Sitio")>
Public Class J04_AnnosFiscales

    ' Two fiscal years (far in the past, so the year the page proposes next stays the same) are added
    ' through ListarAnnoFiscales, a start date out of its year is refused, and one year is edited.
    <Fact>
    Public Sub LosAnnosFiscalesSeAgreganYEditanDesdeSuLista()
        ' Removes the three fiscal years this test uses. These are far-past years, so the page's
        ' own proposal for the next year is not disturbed.
        Bd.Ejecutar("DELETE FROM anofiscal WHERE AnnoFiscal BETWEEN 1904 AND 1906")
        Dim b = New Navegador().Entrar().SinFalla()
        b.Abrir("/ListarAnnoFiscales.aspx?idEmpresa=1&idUsuario=1&id=0402").SinFalla()
        ' Each year starts on the first day of its second month. The row must then end on the last
        ' day of the first month of the following year.
        For Each anno In {1904, 1905}
            b.Enviar(boton:="btnAgregarAnnoFiscal").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtAnnoFiscal", CStr(anno)}, {"txtFechaInicial", "01/02/" & anno}}, "btnGuardar").SinFalla()
            ' FilaCon returns a data-row index, and +1 skips the header row of Filas.
            ' Assert.Contains looks for the end date among that row's cells.
            Assert.Contains("31/01/" & (anno + 1), b.Filas("gvAnnoFiscal")(Paginas.FilaCon(b, "gvAnnoFiscal", CStr(anno)) + 1))
        Next
        b.Enviar(boton:="btnAgregarAnnoFiscal").SinFalla()
        ' A start date that falls in the next year is refused. The page shows lblNoFechas and no
        ' row for that year is stored.
        b.Enviar(New Dictionary(Of String, String) From {{"txtAnnoFiscal", "1906"}, {"txtFechaInicial", "01/02/1907"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblNoFechas", b.Html)
        Assert.Equal(0L, CLng(Bd.Valor("SELECT count(*) FROM anofiscal WHERE AnnoFiscal = 1906")))

        b.Abrir("/ListarAnnoFiscales.aspx?idEmpresa=1&idUsuario=1&id=0402").SinFalla()
        ' The third argument picks the lnkEditar postback of the row holding that year, counted
        ' among data rows.
        b.Pulsar("lnkEditar", "", Paginas.FilaCon(b, "gvAnnoFiscal", "1905")).SinFalla()
        Assert.Equal("1905", b.Campos()("ctl00$ContenidoPrincipal$txtAnnoFiscal"))
        b.Enviar(New Dictionary(Of String, String) From {{"txtFechaInicial", "01/03/1905"}}, "btnGuardar").SinFalla()
        ' Take(3) keeps the year, start and end cells. A start moved one month later moves the end
        ' to one day before the same date a year on.
        Assert.Equal({"1905", "01/03/1905", "28/02/1906"}, b.Filas("gvAnnoFiscal")(Paginas.FilaCon(b, "gvAnnoFiscal", "1905") + 1).Take(3).ToArray())
    End Sub

    ' A user whose profile has no internal plan and no weighting by sector gets neither in the planning
    ' menus (MenuPlaneaciones, MenuPlaneacionAnual), though the URL carries the administrator's id.
    <Fact>
    Public Sub LosMenusDePlaneacionMuestranSoloLasOpcionesDelPerfilDelUsuario()
        ' Clears the test user and its private profile, removing UsuarioEstudio and PaginaPerfil
        ' rows before the user and profile they hang on.
        J14J31.Borrar("DELETE FROM UsuarioEstudio WHERE idUsuario = 104001", "DELETE FROM Usuario WHERE idUsuario = 104001",
                      "DELETE FROM PaginaPerfil WHERE idPerfil = 104001", "DELETE FROM Perfil WHERE idPerfil = 104001")
        Bd.Ejecutar("INSERT INTO Perfil (idPerfil, idDescripcionPerfil) VALUES (104001, 18)")
        ' The new profile gets every page profile 18 has, except the pages of the two menus whose
        ' links the test then expects to be missing. Offsetting the key by 104000 keeps the copied
        ' rows apart from existing ones.
        Bd.Ejecutar("INSERT INTO PaginaPerfil (idPaginaPerfil, idPagina, idPerfil) SELECT 104000 + idPagina, idPagina, 104001 FROM PaginaPerfil " &
                    "WHERE idPerfil = 18 AND idPagina NOT IN (SELECT idPagina FROM Pagina WHERE idMenu IN ('040202', '0402010104'))")
        Bd.Ejecutar("INSERT INTO Usuario (idUsuario, login, nombreUsuario, apellidoUsuario, activo, idEmpresa, idPerfil) VALUES (104001, 'j04restringido', 'Eva', 'Paz', true, 1, 104001)")
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuarioEstudio, idUsuario, idEmpresa, idPerfil) VALUES (104001, 104001, 1, 104001)")
        ' The URL names admin (idUsuario=1), yet the menu must be built from the session's
        ' restricted profile.
        Dim b = New Navegador().Entrar("j04restringido").Abrir("/MenuPlaneaciones.aspx?IdEmpresa=1&idUsuario=1").SinFalla()
        Assert.Contains("MenuPlaneacionAnual.aspx?idEmpresa=1", b.Html)
        Assert.DoesNotContain("MenuPlaneacionAnualInterna.aspx", b.Html)
        ' The year comes from PlanAnualPruebas, so the menu is checked for the same year the other
        ' plan tests use.
        b.Abrir("/MenuPlaneacionAnual.aspx?idEmpresa=1&moduloplaneacion=2&PeriodoFiscal=" & PlanAnualPruebas.AnnoActual() & "&idUsuario=1&id=040201").SinFalla()
        Assert.Contains(">Entidades vigiladas</a>", b.Html)
        Assert.DoesNotContain(">Ponderación de factores por sector</a>", b.Html)
    End Sub

End Class

' J05 Plan anual externo: entidades vigiladas por auditar
<Collection("Sitio")>
Public Class J05_EntidadesVigiladas

    ' The auditing company 105000 enters two supervised entities through audEditarEmpresa (the founding
    ' date may stay empty; a repeated name is refused) and selects them for the year in audListarEmpresas.
    <Fact>
    Public Sub LasEntidadesSeCreanSinRepetirNombreYSeSeleccionanParaElAnno()
        ' The company's selections are cleared, along with every entity it audits. PlanExterno
        ' then rebuilds the company itself and opens its plan menu.
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 105000")
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresaAuditora = 105000")
        Dim b = Paginas.PlanExterno(105000, anno)
        Dim lista = "/audConfiguracion/audListarEmpresas.aspx?idEmpresa=105000&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1"
        ' The third entry repeats the first name in capitals, so the refusal shows that names are
        ' compared without regard to case.
        For Each e In {New String() {"J05 Banco Uno", "1"}, New String() {"J05 Seguros Dos", "2"}, New String() {"J05 BANCO UNO", "1"}}
            b.Abrir(lista).SinFalla()
            b.Enviar(boton:="btnAgregar").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtNombreEmpresa", e(0)}, {"txtFechaC", ""}, {"txtContacto", "Contacto"},
                                                             {"drpTipoE", "3"}, {"drpSectorE", e(1)}}, "btnAceptar").SinFalla()
        Next
        ' A refused save keeps the browser on the edit page, whose repeated-name label is then
        ' checked. Only two entities are stored.
        Assert.Contains("audEditarEmpresa.aspx", b.Url.ToString())
        Assert.Contains("lblNombreRepetido", b.Html)
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM Empresa WHERE idEmpresaAuditora = 105000")))

        b.Abrir(lista).SinFalla()
        ' The naming containers of the two entities' rows, for example ctl02 and ctl03, used to
        ' tick their chkSeleccion boxes.
        Dim uno = Paginas.Ctl(Paginas.FilaCon(b, "gvEmpresas", "J05 Banco Uno")), dos = Paginas.Ctl(Paginas.FilaCon(b, "gvEmpresas", "J05 Seguros Dos"))
        b.Enviar(New Dictionary(Of String, String) From {{"gvEmpresas$" & uno & "$chkSeleccion", "on"}, {"gvEmpresas$" & dos & "$chkSeleccion", "on"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        b.Abrir(lista).SinFalla()
        ' Campos posts a checkbox only when it is ticked. So after reopening, the count of
        ' chkSeleccion keys equals the entities kept as selected.
        Assert.Equal(2, b.Campos().Keys.Where(Function(k) k.EndsWith("$chkSeleccion")).Count())
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 105000 AND annoFiscal = @p0", anno)))
    End Sub

    ' audEditarTipoE: a new kind of entity, whose name is not repeated
    <Fact>
    Public Sub UnTipoDeEntidadNoRepiteNombre()
        Bd.Ejecutar("DELETE FROM TipoEmpresa WHERE nombreTipoEmpresa = 'Cooperativa J05'")
        ' The audit configuration service, resolved here instead of through a shared field.
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        ' Builds a one-row type dataset. idTipoEmpresa 0 marks the type as new.
        Dim tipo = Function(nombre As String)
                       Dim ds As New DsTipoEmpresa
                       Dim f = ds.TblTipoEmpresa.NewTblTipoEmpresaRow()
                       f.idTipoEmpresa = 0 : f.nombreTipoEmpresa = nombre
                       ds.TblTipoEmpresa.AddTblTipoEmpresaRow(f)
                       Return ds
                   End Function
        servicio.GuardarTipoEmpresa(tipo("Cooperativa J05"))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = 'Cooperativa J05'")))
        ' The name differs only in case from the saved one, yet it must be refused.
        Assert.Throws(Of ExceptionLogicaNegocio)(Sub() servicio.GuardarTipoEmpresa(tipo("COOPERATIVA J05")))
    End Sub

    ' audEditarTipoE: Volver takes the auditing company's name back whole, an ampersand and a hash in it too
    <Fact>
    Public Sub VolverDelTipoDeEntidadDevuelveElNombreDeLaAuditoraEntero()
        ' The auditing company's name is escaped into the query, so its ampersand and hash reach
        ' the page as part of the value.
        Dim b = New Navegador().Entrar().Abrir("/Configuracion/EditarTipoE.aspx?IdEmpresa=1&Auditora=" & Uri.EscapeDataString("Banco A&B #1") & "&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnVolverTE").SinFalla()
        ' The page reached after Volver is parsed. The name must come back decoded in one piece,
        ' with idUsuario kept beside it.
        Dim consulta = Web.HttpUtility.ParseQueryString(b.Url.Query)
        Assert.Equal("Banco A&B #1", consulta("Auditora"))
        Assert.Equal("1", consulta("idUsuario"))
    End Sub

End Class

' J06 Plan anual: factores de riesgo, respuestas y cuestionarios
<Collection("Sitio")>
Public Class J06_FactoresRiesgo

    ' Two risk factors of sector 5 are entered through ListarFactoresRiesgo and EditarFactorRiesgo (a repeated
    ' name is refused); the answers of the several-answer factor may not weigh more than 100 in all, those of
    ' the single-answer factor weigh what they like.
    <Fact>
    Public Sub LosFactoresDelSectorNoRepitenNombreYSusRespuestasNoPasanDeCien()
        ' The subquery that picks this test's factors by their 'J06 ' prefix. It is reused in the
        ' deletes, so answers and sector links go before the factors themselves.
        Const mios As String = "(SELECT idFactorRiesgo FROM FactorRiesgo WHERE descripcionFactor LIKE 'J06 %')"
        Bd.Ejecutar("DELETE FROM RespuestaFactor WHERE idFactorRiesgo IN " & mios)
        Bd.Ejecutar("DELETE FROM factorRiesgoSectorClase WHERE idFactorRiesgo IN " & mios)
        Bd.Ejecutar("DELETE FROM FactorRiesgo WHERE descripcionFactor LIKE 'J06 %'")
        Dim anno = PlanAnualPruebas.AnnoActual()
        Dim b = New Navegador().Entrar().SinFalla()
        Dim lista = "/ListarFactoresRiesgo.aspx?IdEmpresa=1&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idSector=5&idUsuario=1"
        ' J06 Solvencia gets answer type 2 and J06 Tamaño type 1. The checks below show only
        ' Solvencia's answers capped at 100. The third entry repeats Solvencia's name in capitals.
        For Each f In {New String() {"J06 Solvencia", "2"}, New String() {"J06 Tamaño", "1"}, New String() {"J06 SOLVENCIA", "1"}}
            b.Abrir(lista).SinFalla()
            b.Enviar(boton:="btnAgregar").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtFactor", f(0)}, {"txtDetalleFactor", "Detalle"}, {"txtPonderacion", "50"},
                                                             {"rbtnTipoRespuesta", f(1)}}, "btnAceptar").SinFalla()
        Next
        ' The case-only repeat is refused, and the browser stays on the factor form showing the
        ' error list.
        Assert.Contains("EditarFactorRiesgo.aspx", b.Url.ToString())
        Assert.Contains("ucErroresLN_blErrores", b.Html)

        b.Abrir(lista).SinFalla()
        ' Opens the factor list and then the factor's answers. For each weight it presses Agregar
        ' and saves an answer named "R" and the weight. It returns the first cell of each data row
        ' of the answer list.
        Dim respuestas = Function(factor As String, pesos As Integer())
                             b.Abrir(lista).SinFalla()
                             b.Pulsar("lnkRespuestas", "", Paginas.FilaCon(b, "gvListaFactores", factor)).SinFalla()
                             For Each peso In pesos
                                 b.Enviar(boton:="btnAgregar").SinFalla()
                                 b.Enviar(New Dictionary(Of String, String) From {{"txtDescripcion", "R" & peso}, {"txtPeso", CStr(peso)}}, "btnAgregar").SinFalla()
                                 ' A refused answer leaves the browser on the answer form. The
                                 ' list is reopened by swapping the page name in the same URL,
                                 ' which keeps the factor's query string.
                                 If b.Url.ToString().Contains("EditarRespuestaFactor") Then b.Abrir(b.Url.ToString().Replace("EditarRespuestaFactor", "ListarRespuestasPorFactor")).SinFalla()
                             Next
                             Return b.Filas("gvListaRespuestas").Skip(1).Select(Function(r) r(0)).ToList()
                         End Function
        ' Solvencia's running total: 40 + 50 = 90, then 20 would make 110 and is refused, while 10
        ' brings it to exactly 100.
        Assert.Equal({"R40", "R50", "R10"}, respuestas("J06 Solvencia", {40, 50, 20, 10}))
        ' Tamaño's answers are both kept although 80 + 70 = 150: the single-answer type has no
        ' cap.
        Assert.Equal({"R80", "R70"}, respuestas("J06 Tamaño", {80, 70}))
        ' the weights are corrected in the list, where they must still add up to 100
        respuestas("J06 Solvencia", New Integer() {})
        ' The list's three data rows are ctl02, ctl03 and ctl04, in the order R40, R50 and R10
        ' were added.
        Dim valores = Function(p As String()) New Dictionary(Of String, String) From {{"gvListaRespuestas$ctl02$txtPesoRespuesta", p(0)}, {"gvListaRespuestas$ctl03$txtPesoRespuesta", p(1)}, {"gvListaRespuestas$ctl04$txtPesoRespuesta", p(2)}}
        ' 30 + 60 + 20 = 110, refused. 30 + 60 + 10 = 100 is then saved.
        b.Enviar(valores({"30", "60", "20"}), "btnGuardar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        b.Enviar(valores({"30", "60", "10"}), "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' Orders by idRespuestaFactor, the order of creation, so the stored weights line up with
        ' the grid rows just edited.
        Assert.Equal("30 60 10", CStr(Bd.Valor("SELECT string_agg(CAST(pesoRespuesta AS varchar), ' ' ORDER BY idRespuestaFactor) FROM RespuestaFactor r JOIN FactorRiesgo f ON f.idFactorRiesgo = r.idFactorRiesgo WHERE f.descripcionFactor = 'J06 Solvencia'")))
        ' an answer edited keeping its weight: the total stays 100 and the edit is saved
        b.Pulsar("lnkEditar", "", 1).SinFalla()
        b.Enviar(New Dictionary(Of String, String) From {{"txtDescripcion", "R60 editada"}}, "btnAgregar").SinFalla()
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM RespuestaFactor WHERE descripcionRespuesta = 'R60 editada' AND pesoRespuesta = 60")))
    End Sub

    ' Before any entity is chosen for the year the external plan has no sector: its questionnaires step opens with none.
    <Fact>
    Public Sub LosCuestionariosDeUnPlanSinEntidadesElegidasSeAbren()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' No entity is selected for company 106000, so the plan has no sector. The questionnaires
        ' page must still open without an error page.
        Bd.Ejecutar("DELETE FROM EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 106000")
        Paginas.PlanExterno(106000, anno).Abrir("/GenerarCuestionariosEntidadesVigiladas.aspx?idEmpresa=106000&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1&id=0402010102").SinFalla()
    End Sub

    ' Company 106700's internal plan has audit types 106701 and 106702, both with factors 106721 and 106722
    ' (60/40 and 30/70); on GenerarCuestionarios the weights of type 106701 are saved as 50/50, and those of
    ' type 106702 stay as they were.
    <Fact>
    Public Sub GuardarLosPesosDeUnTipoDeAuditoriaNoCambiaLosDeOtro()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' Borrar gets the deletes for this test's rows, listed with the dependent tables first.
        J14J31.Borrar("DELETE FROM FactorRiesgoTipoAuditoria WHERE idEmpresa = 106700", "DELETE FROM TrabajoAuditoriaSeleccionadoparaPriorizar WHERE idEmpresa = 106700",
                      "DELETE FROM MenuEstadosPlaneacionAnualInternas WHERE idEmpresa = 106700", "DELETE FROM TrabajoAuditoria WHERE idEmpresa = 106700",
                      "DELETE FROM FactorRiesgo WHERE idFactorRiesgo IN (106721, 106722)", "DELETE FROM TipoAuditoria WHERE idTipoAuditoria IN (106701, 106702)")
        Dim b = Paginas.PlanExterno(106700, anno)
        ' Each audit type gets a job whose id is the type's id plus 10, and the job is marked for
        ' prioritising in the year.
        For Each t In {106701, 106702}
            Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria) VALUES (@p0, @p1, 'Prueba')", t, "J06 Tipo " & t)
            Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (@p0, 106700, @p1, 'J06 Trabajo')", t + 10, t)
            Bd.Ejecutar("INSERT INTO TrabajoAuditoriaSeleccionadoparaPriorizar (idTrabajoAuditoria, idEmpresa, annoFiscal, idTipoAuditoria) VALUES (@p0, 106700, @p1, @p2)", t + 10, anno, t)
        Next
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor) VALUES (106721, 106700, 'J06 Factor 1'), (106722, 106700, 'J06 Factor 2')")
        ' Four weights: type 106701 with factors 60/40, type 106702 with 30/70. Only the first
        ' pair is changed on the page.
        Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (@p0, 106700, 106721, 106701, 60), (@p0, 106700, 106722, 106701, 40), (@p0, 106700, 106721, 106702, 30), (@p0, 106700, 106722, 106702, 70)", anno)
        Dim q = "?idEmpresa=106700&moduloplaneacion=1&PeriodoFiscal=" & anno & "&idUsuario=1&id="
        ' The internal plan menu is opened first, then the questionnaires page under the same
        ' query.
        b.Abrir("/MenuPlaneacionAnualInterna.aspx" & q & "040202").SinFalla()
        b.Abrir("/GenerarCuestionarios.aspx" & q & "0402020102").SinFalla()
        ' Posts back with the list as the event target, as its automatic postback would, so the
        ' grid is loaded for type 106701.
        b.Enviar(V("drpTipoAuditoria", "106701"), objetivo:="drpTipoAuditoria").SinFalla()
        ' Finds the factor's row in the grid by its id text, then builds the weight box name in
        ' that row's naming container.
        Dim peso = Function(factor As String) "gvFactorRiesgoElegido$" & Paginas.Ctl(Paginas.FilaCon(b, "gvFactorRiesgoElegido", factor)) & "$txtPonderacion"
        b.Enviar(New Dictionary(Of String, String) From {{peso("106721"), "50"}, {peso("106722"), "50"}}, "btnGuardar").SinFalla()
        ' Each type's weights are joined in factor order, so one string such as "30/70" shows
        ' whether that type was left untouched.
        Const pesos As String = "SELECT string_agg(CAST(ponderacionFactor AS varchar), '/' ORDER BY idFactorRiesgo) FROM FactorRiesgoTipoAuditoria WHERE idEmpresa = 106700 AND idTipoAuditoria = @p0"
        Assert.Equal("50/50", CStr(Bd.Valor(pesos, 106701)))
        Assert.Equal("30/70", CStr(Bd.Valor(pesos, 106702)))
    End Sub

    ' Company 106800's external plan of the year is finished: the answer form that the list of its factor
    ' opens keeps its Agregar button disabled.
    <Fact>
    Public Sub UnPlanExternoTerminadoNoRecibeRespuestasNuevas()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' Clears the finished-plan mark and the factor of company 106800 before PlanExterno
        ' rebuilds the company.
        J14J31.Borrar("DELETE FROM EmpresasSeleccionadasPlanAnualprograma WHERE idEmpresa = 106800", "DELETE FROM FactorRiesgo WHERE idFactorRiesgo = 106801")
        Dim b = Paginas.PlanExterno(106800, anno)
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, ponderacionFactor, unicaRespuesta) VALUES (106801, 106800, 'J06 Liquidez', 50, false)")
        ' terminado = true marks the year's external plan as finished for entity 1 of sector 1.
        Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnualprograma (annoFiscal, idEmpresa, idEmpresaSel, idSector, terminado) VALUES (@p0, 106800, 1, 1, true)", anno)
        b.Abrir("/ListarRespuestasPorFactor.aspx?IdEmpresa=106800&IdFactorRiesgo=106801&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idSector=1&idUsuario=1").SinFalla()
        b.Enviar(boton:="btnAgregar").SinFalla()
        Assert.Contains("EditarRespuestaFactor.aspx", b.Url.ToString())
        ' The form opens, and its Agregar input is rendered with disabled="disabled". So Campos
        ' would leave it out, and the page offers no way to add.
        Assert.Matches("<input[^>]*name=""[^""]*\$btnAgregar""[^>]*disabled=""disabled""", b.Html)
    End Sub

    ' Company 106900's external plan of the year is finished (its internal plan has none): the factor list of
    ' sector 3 shows no delete link, and the factor form it opens keeps Aceptar disabled.
    <Fact>
    Public Sub UnPlanExternoTerminadoNoBorraNiCambiaSusFactores()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' The factor's sector link goes before the factor, and the plan mark is cleared too.
        J14J31.Borrar("DELETE FROM EmpresasSeleccionadasPlanAnualprograma WHERE idEmpresa = 106900", "DELETE FROM factorRiesgoSectorClase WHERE idFactorRiesgo = 106901",
                      "DELETE FROM FactorRiesgo WHERE idFactorRiesgo = 106901")
        Dim b = Paginas.PlanExterno(106900, anno)
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, detalleFactor, ponderacionFactor, unicaRespuesta) VALUES (106901, 106900, 'J06 Solidez', 'Detalle', 50, false)")
        Bd.Ejecutar("INSERT INTO factorRiesgoSectorClase (idFactorRiesgo, idSector) VALUES (106901, 3)")
        ' The finished plan is for sector 3, the same sector the factor list is opened with.
        Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnualprograma (annoFiscal, idEmpresa, idEmpresaSel, idSector, terminado) VALUES (@p0, 106900, 1, 3, true)", anno)
        b.Abrir("/ListarFactoresRiesgo.aspx?IdEmpresa=106900&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idSector=3&idUsuario=1").SinFalla()
        ' The list renders no delete link at all, so no lnkEliminar postback exists to click.
        Assert.DoesNotContain("lnkEliminar", b.Html)
        b.Pulsar("lnkEditar", "", Paginas.FilaCon(b, "gvListaFactores", "J06 Solidez")).SinFalla()
        Assert.Matches("<input[^>]*name=""[^""]*\$btnAceptar""[^>]*disabled=""disabled""", b.Html)
    End Sub

End Class

' J07 Plan anual: categorías de riesgo aplicables y relación modelo-categoría
<Collection("Sitio")>
Public Class J07_CategoriasAplicables

    ' Company 107000 enters two risk categories of its model through audListarCategorias and audEditarCategoria
    ' (a repeated name is refused, a detail longer than its field too) and marks them applicable to the
    ' external plan in SeleccionCategoriasRiesgosAplicables; unmarked, one goes out of the plan again.
    <Fact>
    Public Sub LasCategoriasSeCreanYSeMarcanAplicablesAlPlanExterno()
        Dim anno = PlanAnualPruebas.AnnoActual()
        Bd.Ejecutar("DELETE FROM ModeloCategoria WHERE idEmpresa = 107000")
        Bd.Ejecutar("DELETE FROM CategoriaRiesgo WHERE idEmpresa = 107000")
        Bd.Ejecutar("DELETE FROM ModRiesgo WHERE idEmpresa = 107000")
        ' Two models, and the categories are saved under the second one, 107001. The edit check
        ' then shows a category keeps that model instead of falling back to the list's first.
        Bd.Ejecutar("INSERT INTO ModRiesgo (idModRiesgo, nombreModalidad, idEmpresa) VALUES (107000, 'Modelo J07 A', 107000), (107001, 'Modelo J07', 107000)")
        Dim b = Paginas.PlanExterno(107000, anno)
        Dim q = "?idEmpresa=107000&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1"
        ' The third entry repeats a name in capitals. The fourth has a detail of 501 characters.
        ' Only the first two may be stored.
        For Each c In {New String() {"J07 Crédito", "Detalle", "J07C1"}, New String() {"J07 Mercado", "Detalle", "J07C2"}, New String() {"J07 MERCADO", "Detalle", "J07C3"}, New String() {"J07 Liquidez", New String("x"c, 501), "J07C4"}}
            b.Abrir("/audListarCategorias.aspx" & q).SinFalla()
            b.Enviar(boton:="btnAgregarCategoria").SinFalla()
            b.Enviar(New Dictionary(Of String, String) From {{"txtDescripcionCategoria", c(0)}, {"txtDetalleCategoria", c(1)}, {"txtCodigo", c(2)}, {"drpModRiesgo", "107001"}}, "btnAgregarCategoria").SinFalla()
            If c(0) = "J07 MERCADO" Then Assert.Contains("ucErroresLN_blErrores", b.Html)
        Next
        Assert.Contains("audEditarCategoria.aspx", b.Url.ToString())
        Assert.Equal(2L, CLng(Bd.Valor("SELECT count(*) FROM CategoriaRiesgo WHERE idEmpresa = 107000")))
        ' edited with only its detail changed, a category keeps its code and its model (not the list's first)
        b.Abrir("/audListarCategorias.aspx" & q).Pulsar("lnkEditar", "", Paginas.FilaCon(b, "gvListaCategoria", "J07 Crédito")).SinFalla()
        b.Enviar(V("txtDetalleCategoria", "Otro detalle"), "btnAgregarCategoria").SinFalla()
        ' Code and model are joined in one value, so a single assertion covers both after a save
        ' that changed only the detail.
        Assert.Equal("J07C1/107001", CStr(Bd.Valor("SELECT concat(codigo, '/', idModRiesgo) FROM CategoriaRiesgo WHERE detalleCategoria = 'Otro detalle' AND idEmpresa = 107000")))

        Dim seleccion = "/SeleccionCategoriasRiesgosAplicables.aspx" & q & "&id=0402010103"
        b.Abrir(seleccion).SinFalla()
        Dim credito = "gvListaCategoria$" & Paginas.Ctl(Paginas.FilaCon(b, "gvListaCategoria", "J07 Crédito")) & "$chkCategoria"
        Dim mercado = "gvListaCategoria$" & Paginas.Ctl(Paginas.FilaCon(b, "gvListaCategoria", "J07 Mercado")) & "$chkCategoria"
        ' Both categories are ticked and saved as applicable to the plan.
        b.Enviar(New Dictionary(Of String, String) From {{credito, "on"}, {mercado, "on"}}, "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)
        ' A Nothing value makes Enviar leave the box out of the post, which the page reads as
        ' unticked.
        b.Enviar(New Dictionary(Of String, String) From {{credito, Nothing}}, "btnGuardar").SinFalla()
        b.Abrir(seleccion).SinFalla()
        ' Only Mercado's box comes back ticked. Campos keys carry the master page's prefix, which
        ' the short name lacks.
        Assert.Equal({"ctl00$ContenidoPrincipal$" & mercado}, b.Campos().Keys.Where(Function(k) k.EndsWith("$chkCategoria")).ToArray())
        ' Mercado is the only category still linked to the external plan (module 2) of the year.
        Assert.Equal("J07 Mercado", CStr(Bd.Valor("SELECT c.descripcionCategoria FROM ModeloCategoria m JOIN CategoriaRiesgo c ON c.idCategoriaRiesgo = m.idCategoriaRiesgo WHERE m.idEmpresa = 107000 AND m.annoFiscal = @p0 AND m.idModuloPlaneacion = 2", anno)))
    End Sub

End Class

' J08 Plan anual: ponderación de factores por categoría (sector / tipo de auditoría)
<Collection("Sitio")>
Public Class J08_PonderacionFactores

    ' Company 108000 has two categories in its external plan and two factors of sector 1; from
    ' ListarSectorParaImpactoxFactor the weights of each factor over the categories are entered in
    ' FactorPonderacionPorCategoria (a row that does not add up to 100 is refused) and read back.
    <Fact>
    Public Sub LosPesosDeCadaFactorPorCategoriaSumanCienYSeGuardan()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' The tables are cleared from the factor-category weights back to the selected entities,
        ' so the weights go before the rows they refer to.
        For Each borrar In {"FactorRiesgoCategoria WHERE idEmpresaAuditora = 108000", "factorRiesgoSector WHERE idEmpresa = 108000", "FactorRiesgo WHERE idEmpresa = 108000",
                            "ModeloCategoria WHERE idEmpresa = 108000", "CategoriaRiesgo WHERE idEmpresa = 108000", "EmpresasSeleccionadasPlanAnual WHERE idEmpresa = 108000"}
            Bd.Ejecutar("DELETE FROM " & borrar)
        Next
        Dim b = Paginas.PlanExterno(108000, anno)
        ' Selecting an entity of sector 1 for the year is what makes that sector listed on the
        ' page opened below.
        Bd.Ejecutar("INSERT INTO EmpresasSeleccionadasPlanAnual (annoFiscal, idEmpresa, idEmpresaSel, idSector) VALUES (@p0, 108000, 108009, 1)", anno)
        For i = 1 To 2
            ' For i = 1 and 2, each step inserts a category, its link to the year's external plan
            ' (module 2), a factor, and that factor's tie to sector 1. All of these rows share the
            ' id 108000 + i.
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 108000, 108001, @p1)", 108000 + i, "Categoría J08 " & i)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p0, 108001, 108000, @p1, 2)", 108000 + i, anno)
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor, unicaRespuesta) VALUES (@p0, 108000, @p1, false)", 108000 + i, "Factor J08 " & i)
            Bd.Ejecutar("INSERT INTO factorRiesgoSector (idFactorRiesgo, idSector, idEmpresa, annoFiscal) VALUES (@p0, 1, 108000, @p1)", 108000 + i, anno)
        Next
        b.Abrir("/ListarSectorParaImpactoxFactor.aspx?idEmpresa=108000&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1&id=0402010104").SinFalla()
        ' The row of sector 1 is found by the sector's name, and its assign link opens the weights
        ' matrix.
        b.Pulsar("lnkAsignar", "", Paginas.FilaCon(b, "gvListaSectorE", "Financiero")).SinFalla()
        Assert.Contains("FactorPonderacionPorCategoria.aspx", b.Url.ToString())
        ' the matrix: a row per factor (its id first), a text box per category
        Dim celda = Function(factor As Integer, categoria As Integer) "gvMatriz$" & Paginas.Ctl(Paginas.FilaCon(b, "gvMatriz", CStr(108000 + factor))) & "$ctl0" & (2 * (categoria - 1))
        Dim pesos = Function(valores As Integer()) New Dictionary(Of String, String) From {{celda(1, 1), CStr(valores(0))}, {celda(1, 2), CStr(valores(1))}, {celda(2, 1), CStr(valores(2))}, {celda(2, 2), CStr(valores(3))}}
        ' Factor 1's row adds to 60 + 30 = 90, so the whole save is refused. Not even factor 2's
        ' correct row is stored.
        b.Enviar(pesos({60, 30, 50, 50}), "btnGuardar").SinFalla()
        Assert.DoesNotContain("lblExito", b.Html)
        Assert.Equal(0L, CLng(Bd.Valor("SELECT count(*) FROM FactorRiesgoCategoria WHERE idEmpresaAuditora = 108000")))
        ' 60 + 40 and 30 + 70 both make 100, and the save succeeds.
        b.Enviar(pesos({60, 40, 30, 70}), "btnGuardar").SinFalla()
        Assert.Contains("lblExito", b.Html)

        ' The page is reloaded from its own path and query, so the boxes show what was stored.
        b.Abrir(b.Url.PathAndQuery).SinFalla()
        Dim campos = b.Campos()
        ' Only the integer part of each value is compared, whichever of comma or point separates
        ' its decimals.
        Assert.Equal({"60", "40", "30", "70"}, {celda(1, 1), celda(1, 2), celda(2, 1), celda(2, 2)}.Select(Function(c) campos("ctl00$ContenidoPrincipal$" & c).Split(","c, "."c)(0)).ToArray())
        ' Two rows of 100 each add up to 200.
        Assert.Equal(200D, CDec(Bd.Valor("SELECT SUM(pesoCategoriaFactor) FROM FactorRiesgoCategoria WHERE idEmpresaAuditora = 108000")))
    End Sub

    ' FactorPonderacionCategoriaTotal: the internal matrix of one job weighs each factor's score over the
    ' categories and adds the impact, weighting and ranking columns and rows (factor 2 scores 40 of 58).
    <Fact>
    Public Sub LaMatrizTotalSumaElImpactoDeCadaFactorYLoOrdena()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' Clears every row this test inserts. The seeding below then starts from nothing, with the
        ' dependent tables listed first.
        J14J31.Borrar("DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 108501", "DELETE FROM FactorRiesgoCategoriaInternas WHERE idTipoAuditoria = 108500",
                      "DELETE FROM FactorRiesgoTipoAuditoria WHERE idTipoAuditoria = 108500", "DELETE FROM RespuestaFactor WHERE idFactorRiesgo IN (108531, 108532)",
                      "DELETE FROM FactorRiesgo WHERE idFactorRiesgo IN (108531, 108532)", "DELETE FROM ModeloCategoria WHERE idModeloCategoria IN (108521, 108522)",
                      "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo IN (108511, 108512)", "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria = 108501",
                      "DELETE FROM TipoAuditoria WHERE idTipoAuditoria = 108500")
        ' PlanExterno recreates company 108000 and gives the session access to it. The categories
        ' and factors are then seeded under it.
        Dim b = Paginas.PlanExterno(108000, anno)
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria) VALUES (108500, 'Financiera', 'Financiera')")
        Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (108501, 108000, 108500, 'Tesorería')")
        For i = 1 To 2
            Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (@p0, 108000, 108510, @p1)", 108510 + i, "Clase " & i)
            Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (@p0, @p1, 108510, 108000, @p2, 1)", 108520 + i, 108510 + i, anno)
            Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor) VALUES (@p0, 108000, @p1)", 108530 + i, "Factor " & i)
            Bd.Ejecutar("INSERT INTO RespuestaFactor (idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (@p0, 'Máxima', 100)", 108530 + i)
            ' Factor 1 weighs 60 and factor 2 weighs 40 for the audit type.
            Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (@p0, 108000, @p1, 108500, @p2)", anno, 108530 + i, If(i = 1, 60, 40))
            ' The job's answers score factor 1 at 30 and factor 2 at 100.
            Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoTrabajoAud (idTrabajoAuditoria, idFactorRiesgoProceso, idEmpresa, annoFiscal, idTipoAuditoria, pesoRespuestas) VALUES (108501, @p0, 108000, @p1, 108500, @p2)", 108530 + i, anno, If(i = 1, 30, 100))
            For Each m In {108521, 108522}
                ' Each factor is split 50/50 over the two categories.
                Bd.Ejecutar("INSERT INTO FactorRiesgoCategoriaInternas (annoFiscal, idEmpresa, idTipoAuditoria, idFactorRiesgo, idModelocategoria, pesoCategoriaFactor) VALUES (@p0, 108000, 108500, @p1, @p2, 50)", anno, 108530 + i, m)
            Next
        Next
        b.Abrir("/FactorPonderacionCategoriaTotal.aspx?IdEmpresa=108000&idTipoAuditoria=108500&IdTrabajoAuditoria=108501&moduloplaneacion=1&PeriodoFiscal=" & anno & "&idUsuario=1").SinFalla()
        Dim campos = b.Campos()
        ' The value of a box of a factor's row in the matrix, found through the row holding the
        ' factor id and the box's naming index.
        Dim celda = Function(factor As Integer, caja As Integer) campos("ctl00$ContenidoPrincipal$gvMatriz$" & Paginas.Ctl(Paginas.FilaCon(b, "gvMatriz", CStr(108530 + factor))) & "$ctl0" & caja)
        ' the boxes of a row: the two classes (0, 2), impact (4), weighting (6), ranking (8)
        Assert.Equal({"9,00", "9,00", "18,00", "2"}, {celda(1, 0), celda(1, 2), celda(1, 4), celda(1, 8)})
        Assert.Equal({"20,00", "20,00", "40,00", "1"}, {celda(2, 0), celda(2, 2), celda(2, 4), celda(2, 8)})
    End Sub

    ' Before the job's category weights are given, the matrix's grand total is 0: the page opens and
    ' weighs the factor at 0.
    <Fact>
    Public Sub LaMatrizTotalSinPesosDeCategoriaSeAbreConPonderacionCero()
        Dim anno = PlanAnualPruebas.AnnoActual()
        ' Clears this test's rows. No category weights are ever inserted, so the matrix has none
        ' to read.
        J14J31.Borrar("DELETE FROM RespuestaFactorRiesgoTrabajoAud WHERE idTrabajoAuditoria = 108601", "DELETE FROM FactorRiesgoTipoAuditoria WHERE idTipoAuditoria = 108600",
                      "DELETE FROM RespuestaFactor WHERE idFactorRiesgo = 108631", "DELETE FROM FactorRiesgo WHERE idFactorRiesgo = 108631",
                      "DELETE FROM ModeloCategoria WHERE idModeloCategoria = 108621", "DELETE FROM CategoriaRiesgo WHERE idCategoriaRiesgo = 108611",
                      "DELETE FROM TrabajoAuditoria WHERE idTrabajoAuditoria = 108601", "DELETE FROM TipoAuditoria WHERE idTipoAuditoria = 108600")
        ' A different auditing company from the previous test, so the two tests' rows do not mix.
        Dim b = Paginas.PlanExterno(108100, anno)
        Bd.Ejecutar("INSERT INTO TipoAuditoria (idTipoAuditoria, nombreAuditoria, descripcionAuditoria) VALUES (108600, 'Operativa', 'Operativa')")
        Bd.Ejecutar("INSERT INTO TrabajoAuditoria (idTrabajoAuditoria, idEmpresa, idTipoAuditoria, NombreTrabajoAuditoria) VALUES (108601, 108100, 108600, 'Compras')")
        Bd.Ejecutar("INSERT INTO CategoriaRiesgo (idCategoriaRiesgo, idEmpresa, idModRiesgo, descripcionCategoria) VALUES (108611, 108100, 108610, 'Clase 1')")
        Bd.Ejecutar("INSERT INTO ModeloCategoria (idModeloCategoria, idCategoriaRiesgo, idModRiesgo, idEmpresa, annoFiscal, idModuloplaneacion) VALUES (108621, 108611, 108610, 108100, @p0, 1)", anno)
        Bd.Ejecutar("INSERT INTO FactorRiesgo (idFactorRiesgo, idEmpresa, descripcionFactor) VALUES (108631, 108100, 'Factor 1')")
        Bd.Ejecutar("INSERT INTO RespuestaFactor (idFactorRiesgo, descripcionRespuesta, pesoRespuesta) VALUES (108631, 'Máxima', 100)")
        ' The factor carries the audit type's whole weight of 100, and the job answers it with
        ' 100.
        Bd.Ejecutar("INSERT INTO FactorRiesgoTipoAuditoria (annoFiscal, idEmpresa, idFactorRiesgo, idTipoAuditoria, ponderacionFactor) VALUES (@p0, 108100, 108631, 108600, 100)", anno)
        Bd.Ejecutar("INSERT INTO RespuestaFactorRiesgoTrabajoAud (idTrabajoAuditoria, idFactorRiesgoProceso, idEmpresa, annoFiscal, idTipoAuditoria, pesoRespuestas) VALUES (108601, 108631, 108100, @p0, 108600, 100)", anno)
        ' Without category weights the grand total is 0. The page must still open, and both the
        ' impact and the weighting boxes read 0 in the check below.
        b.Abrir("/FactorPonderacionCategoriaTotal.aspx?IdEmpresa=108100&idTipoAuditoria=108600&IdTrabajoAuditoria=108601&moduloplaneacion=1&PeriodoFiscal=" & anno & "&idUsuario=1").SinFalla()
        ' the boxes of the row: the class (0), impact (2), weighting (4)
        Assert.Equal({"0", "0"}, {"$ctl02", "$ctl04"}.Select(Function(c) b.Campos()("ctl00$ContenidoPrincipal$gvMatriz$" & Paginas.Ctl(Paginas.FilaCon(b, "gvMatriz", "108631")) & c).Split(","c)(0)))
    End Sub

End Class

' Helpers of the page tests of J02-J08.
Friend NotInheritable Class Paginas
    ''' <summary>
    ''' Private constructor: the class only holds shared helpers and is never instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ' The data row (from 0) of the grid whose cells hold that text.
    Public Shared Function FilaCon(ByVal b As Navegador, ByVal grid As String, ByVal texto As String) As Integer
        ' Filas puts the header row at index 0. The search covers every cell of every row for an
        ' exact match.
        Dim i = b.Filas(grid).FindIndex(Function(f) f.Contains(texto))
        ' A match must be a data row. Index 0, the header, fails the assertion just like no match.
        Assert.True(i > 0, texto & " is not in " & grid & " on " & b.Url.ToString())
        ' Converted to a data-row index: the first data row, at Filas index 1, gives 0.
        Return i - 1
    End Function

    ' The naming container of a grid's data row: ctl02 for the first.
    Public Shared Function Ctl(ByVal fila As Integer) As String
        ' Grid data rows are numbered from ctl02 and padded to two digits. Row 0 gives ctl02, and
        ' row 8 gives ctl10.
        Return "ctl" & (fila + 2).ToString("00")
    End Function

    ' A company of the test's own that admin administers (profile 13), whose external plan of the year
    ' starts as it does from the menu (MenuPlaneacionAnual); a session on it.
    Public Shared Function PlanExterno(ByVal idEmpresa As Integer, ByVal anno As Integer) As Navegador
        ' The company's links and the company itself are removed, so the fixed id can be inserted
        ' again however an earlier run ended.
        Bd.Ejecutar("DELETE FROM UsuarioEstudio WHERE idEmpresa = @p0", idEmpresa)
        Bd.Ejecutar("DELETE FROM Empresa WHERE idEmpresa = @p0", idEmpresa)
        ' The company belongs to the plan, with sector 1, type 1 and method 1, and its name is
        ' built from its id.
        Bd.Ejecutar("INSERT INTO Empresa (idEmpresa, nombreEmpresa, idSector, idTipoEmpresa, idMetodo, pertenecePlan) VALUES (@p0, @p1, 1, 1, 1, true)", idEmpresa, "Auditora " & idEmpresa)
        ' Links admin (user 1) to the company with profile 13, which the test pages use to reach
        ' it.
        Bd.Ejecutar("INSERT INTO UsuarioEstudio (idUsuario, idEmpresa, idPerfil) VALUES (1, @p0, 13)", idEmpresa)
        Dim b = New Navegador().Entrar().SinFalla()
        ' The plan menu is opened for the year as the external module (2), and the browser is
        ' returned on it for the test to continue.
        Return b.Abrir("/MenuPlaneacionAnual.aspx?idEmpresa=" & idEmpresa & "&moduloplaneacion=2&PeriodoFiscal=" & anno & "&idUsuario=1&id=040201").SinFalla()
    End Function

End Class
