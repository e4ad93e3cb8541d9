Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao

''' <summary>
''' Lets a user pick which offices of one organizational area serve as test sites for a study and
''' stage, then saves that choice. On the first request, Page_Load fills the context labels from the
''' query string and builds the master page menu. It then shows the area name, binds the area's
''' offices to the grid with each row marked by whether a site already exists, and applies the
''' permission check. RowDataBound pre-ticks rows whose existing-site marker is not "0".
''' btnAgregar_Click compares each tick against that marker to insert new sites or delete removed
''' ones, then updates the menu state and redirects. The stage key used in every site query is the
''' first six characters of the "id" query value.
''' </summary>
Public Class AsignarOficinas
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdZona As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNomEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSelelccionsitios As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblAreasseleccion As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSeleccioneOficinas As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvListaOficinasporArea As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents lblNoOficinas As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnAgregar As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnMantenimientoOficinas As Global.System.Web.UI.WebControls.Button

    Dim seleccionTodo As Boolean
    Dim actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading runs only on the first request. On postbacks the grid keeps its rendered rows
        ' and checkbox states, which is what btnAgregar_Click reads.
        If (Not IsPostBack) Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ObtenerNombresDeEstudioYEmpresa(CInt(lblIdEstudio.Text))

            Dim encabezado As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            ' The same context parameters are passed to the menu so its links keep the company,
            ' user and study.
            Dim menuQueryStrings As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text

            encabezado.CargarMenu("0404", 6, menuQueryStrings, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            encabezado.RutaPagina("0404060101", menuQueryStrings)

            CargarAreaOrganizacional(CInt(Request("idArea")))

            CargarOficinasporArea()
            validarPermisos()
        End If
    End Sub

    ''' <summary>
    ''' The user is taken from the session and the company from the query string. A user with no
    ''' profile row for that company is sent to the no-permission page.
    ''' </summary>
    Sub validarPermisos()
        Dim vDaoCierreEtapa As New audDaoCierreEtapas()
        Dim dsResultados As DataSet = vDaoCierreEtapa.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        Dim dsResultado As DataSet
        Dim vDaoUsuarios As New DaoUsuario()
        dsResultado = vDaoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        ' Response.Redirect with only a URL ends the request, so the Rows(0) reads below run only
        ' when a profile row exists.
        If (dsResultado.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' The add button is disabled for the listed profiles, including profile 17, or when the
        ' study's EstadoE6 value is "T". The grid is still shown, but the selection cannot be
        ' saved.
        If dsResultado.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
            Or dsResultado.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
            Or dsResultado.Tables(0).Rows(0)("idPerfil") = 17 _
            Or (dsResultados.Tables(0).Rows(0)("EstadoE6")) = "T" Then
            btnAgregar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Only the first study row is read, so CargarEstudio is expected to return at least one row
    ''' for the id.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim sisGest As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sisGest.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    Private Sub CargarAreaOrganizacional(ByVal idArea As Integer)
        Dim vDaoAreaOrganizacional As New DaoAreaOrganizacional()
        Dim dsResultado As DsAreaOrganizacional

        dsResultado = vDaoAreaOrganizacional.ConsultarAreaOrganizacionalPoridArea(idArea)
        ' The label joins the localized "lblArea" text with the name from the first area row, for
        ' example "Area: Finance".
        lblAreasseleccion.Text = String.Format(GetGlobalResourceObject("idioma", "lblArea")) & ": " & dsResultado.TblAreaOrganizacional(0).nombreArea

    End Sub

    ''' <summary>
    ''' Each office of the area from the query string is checked for an existing test site for this
    ''' study, stage and office. When one exists, oficinaSeleccionPruebas gets the office's own id;
    ''' otherwise it gets 0. For example, office 15 with a site gets 15, and office 16 without one
    ''' gets 0.
    ''' </summary>
    Sub CargarOficinasporArea()
        Dim vDaoSitio As New DaoSitio()
        Dim dsResultado As DataSet
        Dim vDaoOficina As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Dim dsOficinas As DsOficina = vDaoOficina.ConsultarOficinasPoridArea(CInt(Request("idArea")))

        For Each dr As DataRow In dsOficinas.Tables(0).Rows
            dsResultado = vDaoSitio.ConsultarOficinasDePruebaPoridOficina(Request("idEstudio"), Left(Request("id"), 6), dr.Item("idOficina"))

            If (dsResultado.Tables(0).Rows.Count > 0) Then
                dr.Item("oficinaSeleccionPruebas") = dr.Item("idOficina")
            Else
                dr.Item("oficinaSeleccionPruebas") = 0
            End If
        Next

        ' With no offices the grid is not bound and the localized "lblNoOficina" message is shown
        ' instead.
        If (dsOficinas.Tables(0).Rows.Count > 0) Then
            gvListaOficinasporArea.DataSource = dsOficinas.Tables(0)
            gvListaOficinasporArea.DataBind()
            gvListaOficinasporArea.Visible = True
            lblNoOficinas.Visible = False
        Else
            lblNoOficinas.Text = String.Format(GetGlobalResourceObject("idioma", "lblNoOficina"))
            lblNoOficinas.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' On a data row, the checkbox starts ticked whenever the marker label is anything other than
    ''' "0", so existing sites appear selected.
    ''' </summary>
    Protected Sub gvListaOficinasporArea_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaOficinasporArea.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chksel As CheckBox = e.Row.FindControl("ChkSeleccionarOficinas")
            Dim lblIdsitio As Label = e.Row.FindControl("lblTieneoficinaPrueba")

            If lblIdsitio.Text <> "0" Then
                chksel.Checked = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each data row is handled in one of four ways. Ticked with marker "0" stages a new site.
    ''' Unticked with a non-zero marker deletes the existing sites. Ticked with a site, or unticked
    ''' without one, changes nothing.
    ''' </summary>
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim dsSitios As New DsSitio
        Dim vDaoSitio As New DaoSitio
        Dim vDaoestudioArea As New DaoEstudioArea
        Dim contador As Integer = 0
        Dim dsResultado As DataSet

        For Each row As GridViewRow In gvListaOficinasporArea.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim chkSeleccionar As CheckBox = DirectCast(row.FindControl("ChkSeleccionarOficinas"), CheckBox)
                Dim lblOficinaTienePrueba As Label = DirectCast(row.FindControl("lblTieneoficinaPrueba"), Label)
                Dim lblidarea As Label = DirectCast(row.FindControl("lblAreadeoficina"), Label)
                ' The office and zone ids are read by column position (cells 0 and 2), so
                ' reordering grid columns changes which values are used.
                Dim Idoficina As Integer = CInt(row.Cells(0).Text)
                Dim idzona As Integer = CInt(row.Cells(2).Text)

                ' The study-area lookup runs for every row. Only its first row's idEstudioArea is
                ' used, and only when staging a new site.
                Dim dsEstudioArea As DsEstudioArea = vDaoestudioArea.ConsultarAreasPorIdEstudio(CInt(Request("idEstudio")), lblidarea.Text)

                If chkSeleccionar.Checked Then
                    If (lblOficinaTienePrueba.Text = "0") Then
                        ' Rows are appended in order, so after the add, Item(contador) is the row
                        ' just created. contador always equals the number of staged rows.
                        dsSitios.tblSitio.AddtblSitioRow(dsSitios.tblSitio.NewtblSitioRow)
                        dsSitios.tblSitio.Item(contador).idArea = CInt(lblidarea.Text)
                        dsSitios.tblSitio.Item(contador).idEstudio = CInt(Request("idEstudio"))
                        dsSitios.tblSitio.Item(contador).idEstudioArea = dsEstudioArea.TblEstudioArea(0).idEstudioArea
                        dsSitios.tblSitio.Item(contador).idOficina = Idoficina
                        dsSitios.tblSitio.Item(contador).idZona = idzona
                        dsSitios.tblSitio.Item(contador).idEtapa = Left(Request("id"), 6)
                        contador = contador + 1
                    End If
                Else
                    If (lblOficinaTienePrueba.Text <> "0") Then
                        ' Deletion happens immediately for every site matching study, area, stage
                        ' and office, before any insert below runs.
                        dsResultado = vDaoSitio.ConsultarSitioPoridAreayEstudio(CInt(Request("idEstudio")), CInt(lblidarea.Text), Left(Request("id"), 6), Idoficina)
                        If dsResultado.Tables(0).Rows.Count > 0 Then
                            For Each dr As DataRow In dsResultado.Tables(0).Rows
                                vDaoSitio.EliminaSitio(dr("idSitio"))
                            Next
                        End If

                    End If

                End If
            End If
        Next
        Try
            ' Inserts run only after every row has been examined. Deletions made in the loop are
            ' already applied when these calls run.
            For Each dr As DsSitio.tblSitioRow In dsSitios.tblSitio.Rows
                vDaoSitio.AgregaSitio(dr)
            Next
            validarEstados()
            Response.Redirect("SitioPrueba.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idArea=" & Request("idArea"))
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
        Catch excepcion As ExceptionLogicaNegocio
            lblExito.Text = excepcion.Message
            lblExito.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Marks menu node "0404060101" with state "T" for this company and study. It then reloads the
    ''' menu with 8 as the second argument, where Page_Load passes 6.
    ''' </summary>
    Sub validarEstados()
        Dim vSiteMapDao As SiteMapDao = SiteMapDao.ObtenerInstancia()
        vSiteMapDao.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060101", "0404060101")
        Dim encabezado As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
        Dim menuQueryStrings As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

        encabezado.CargarMenu("0404", 8, menuQueryStrings, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

    End Sub

    ''' <summary>
    ''' The office maintenance page receives the same context plus modulo=AR.
    ''' </summary>
    Protected Sub btnMantenimientoOficinas_Click(sender As Object, e As EventArgs) Handles btnMantenimientoOficinas.Click
        Response.Redirect("~/Configuracion/ListarOficinas.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idArea=" & Request("idArea") & "&modulo=AR")

    End Sub

End Class
