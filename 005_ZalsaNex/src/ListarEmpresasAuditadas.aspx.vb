Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core.Seguridad.Dao

''' <summary>
''' Code-behind for a page that lists the audited companies of one owning company per economic
''' sector and fiscal period, marks each company as answered or not, and moves the annual-planning
''' step state forward when every company's risk factors are answered. The idEmpresa field is
''' refilled on each request from lblIdEmpresa, because page fields do not outlive a request.
''' </summary>
Public Class ListarEmpresasAuditadas
    Inherits BasePage
    Private idEmpresa As Integer
    Private parametros As String
    Private contador As Integer = 0

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim maestra As EncabezadoAudap = Me.Master
            ' Query string shared by the planning menu and the breadcrumb; with IdEmpresa=5,
            ' PeriodoFiscal=7 and idUsuario=9 it becomes
            ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=7&idUsuario=9".
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            maestra.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            maestra.RutaPagina("0402010201", parametros)
            ' The first load sets up everything only when IdEmpresa is present; without it the
            ' labels and the sector list stay empty.
            If Not IsNothing(Request("IdEmpresa")) Then
                ConsultarSectoresEconomicosAuditados(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                lblIdEmpresa.Text = Request("IdEmpresa")
                ' The id is copied into lblIdEmpresa so that later postbacks can restore it from
                ' the label.
                idEmpresa = CType(lblIdEmpresa.Text, Integer)
                If drpSectores.SelectedValue <> "" Then
                    LlenarEmpresasAuditadas(CType(drpSectores.SelectedValue, Integer), Request("idEmpresa"))
                End If

            End If
        End If
        ' This runs on every request, including postbacks, before the control event handlers run.
        ' drpSectores_SelectedIndexChanged and gvEmpresas_RowCommand depend on idEmpresa being set
        ' here.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CType(lblIdEmpresa.Text, Integer)
        End If

        ' The step state is checked again on every request, so the menu reflects answers given on
        ' other pages.
        validaestados()

    End Sub

    ''' <summary>
    ''' Shows the fiscal period as "FechaInicio-FechaFin" from the first row the data access object
    ''' returns; an empty result table makes the row lookup throw.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        ' asignar componentes logica negocio 
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
                    Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                       Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' asignar modulos acceso a datos
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dsAnnoFiscal As DataSet
        dsAnnoFiscal = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    ''' <summary>
    ''' Obtiene el nombre de la empresa auditada
    ''' </summary>
    ''' <param name="IdEmpresa">identificador de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = _
                    Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                       Com.Alvozo.LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)
        ' ejecutar metodos de Logica Negocio 
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        ' Only the first TblEmpresa row is read, so an id with no company row raises an error
        ' instead of leaving the label blank.
        dsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        ''Mostrar nombre de la empresa
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub
    ''' <summary>
    ''' carga los sectores economicos en el drop down 
    ''' </summary>
    ''' <param name="idEmpresa">Identificador de la empresa</param>
    Protected Sub ConsultarSectoresEconomicosAuditados(ByVal idEmpresa As Integer)
        Dim vdaoSectorEconomico As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoSectorEconomico
        Dim dt As Com.Alvozo.LogicaNegocio.DsSectorEconomico
        ' The query takes its ids straight from the request, not from the idEmpresa argument.
        dt = vdaoSectorEconomico.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))
        Dim filadt As DataRow
        For Each filadt In dt.Tables(0).Rows
            ' The display text becomes the sector id plus its name. For example, idSector 3 with
            ' name "Comercio" shows as "3-Comercio". This changes only the in-memory table before
            ' binding.
            filadt.Item("nombreSector") = filadt.Item("idSector") & "-" & filadt.Item("nombreSector")
        Next
        drpSectores.DataSource = dt
        drpSectores.DataTextField = dt.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dt.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        ' After DataBind the first sector is selected, so its companies load right away. With no
        ' sectors SelectedValue is empty and the grid is left as it was.
        If drpSectores.SelectedValue <> "" Then
            LlenarEmpresasAuditadas(CType(drpSectores.SelectedValue, Integer), idEmpresa)
        End If
    End Sub

    ''' <summary>
    ''' listado de empresas seleccionadas para el año y periodo que se genera el plan de auditoria
    ''' </summary>
    ''' <param name="idSector">Identificador del sector economico</param>
    ''' <param name="idEmpresa">identificador de la empresa</param>
    Private Sub LlenarEmpresasAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
                  Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                     Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        ' ejecutar metodos de Logica Negocio 
        Dim dsEmpresaSeleccionadas As Com.Alvozo.LogicaNegocio.DsEmpresa
        ' The companies returned for the sector, owning company and fiscal period are what the
        ' grid binds. gvEmpresas_PageIndexChanging repeats this same query.
        dsEmpresaSeleccionadas = servicio.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(idSector, idEmpresa, Request("periodoFiscal"))

        Dim servicioconf As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = _
                   Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                      Com.Alvozo.LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)

        Dim ipdao As Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada = _
             Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio( _
                Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)


        Dim dao As New audConfiguracionEmpresa.audDaoEmpresa

        ' An empty result hides the grid and shows the localized lblNoExiste message instead;
        ' otherwise the grid binds and the message is hidden.
        If Not dsEmpresaSeleccionadas.Tables(0).Rows.Count > 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEmpresa.Visible = True
        Else
            gvEmpresas.DataSource = dsEmpresaSeleccionadas
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' Counts how many audited companies still have at least one unanswered risk factor, then
    ''' writes the planning step state and reloads the menu. The outcome depends on that count.
    ''' </summary>
    Public Sub validaestados()
        Dim respondido As Integer
        Dim dacount As Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoFactorRiesgoEntidadAuditada = _
             Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio( _
                Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.audDaoFactorRiesgoEntidadAuditada)

        Dim countresp As Integer = 0
        Dim varcount As Integer = 0
        Dim countrespempresa As Integer = 0

        Dim dao As New audConfiguracionEmpresa.audDaoEmpresa

        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
               Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                  Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)

        Dim dsrespondido As DataSet
        ' Each row of this report is one audited company with its idEmpresasel and idSector;
        ' together they drive the outer loop.
        dsrespondido = dao.ReporteEmpresasAuditadasPorEntidad(Request("idempresa"), Request("periodoFiscal"))

        Dim dsFactorRiesgoEntidadAuditada As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada
        ' varcount advances with each row, so Rows(varcount) is always the current row.
        For Each row As DataRow In dsrespondido.Tables(0).Rows

            dsFactorRiesgoEntidadAuditada = servicio.ConsultarFactoresRiesgoPorEntidadAuditada(dsrespondido.Tables(0).Rows(varcount).Item("idEmpresasel").ToString(), dsrespondido.Tables(0).Rows(varcount).Item("idSector").ToString(), Request("periodoFiscal"), Request("idEmpresa"))
            For Each rowfactorRiesgoEntidadAuditada As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditada

                respondido = 0
                Dim dsRespEmpresa As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada
                ' A factor counts as answered when at least one selected answer exists for it. The
                ' respondido flag set below lives only in the in-memory dataset.
                dsRespEmpresa = dacount.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(rowfactorRiesgoEntidadAuditada.idFactorRiesgo, dsrespondido.Tables(0).Rows(varcount).Item("idEmpresasel").ToString, Request("periodoFiscal"), Request("idEmpresa"))
                If dsRespEmpresa.TblFactorRiesgoEntidadAuditada.Count > 0 Then
                    rowfactorRiesgoEntidadAuditada.respondido = True
                Else
                    rowfactorRiesgoEntidadAuditada.respondido = False
                    countrespempresa = countrespempresa + 1
                End If
            Next
            ' countresp counts companies, not factors. For example, with three companies where
            ' only the second has two unanswered factors, countrespempresa reaches 2 for that
            ' company and countresp ends at 1.
            If countrespempresa > 0 Then
                countresp = countresp + 1
            End If
            ' The per-company counter is reset so one company's unanswered factors do not carry
            ' into the next company.
            countrespempresa = 0
            varcount = varcount + 1
        Next

        Dim daos As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim respestados As DataSet
        respestados = daos.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))
        ' When no company has unanswered factors and the stored maximum finished step is below the
        ' request's id value, the state is updated with "T" from step 0402010201 to 0402010202.
        If countresp = 0 And respestados.Tables(0).Rows(0).Item("maximo") < Request("id") Then

            Dim daoMapaSitio As SiteMapDao = SiteMapDao.ObtenerInstancia()
            Dim maestra As EncabezadoAudap = Me.Master
            daoMapaSitio.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010201", "0402010202")
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' The menu is rebuilt after the update so it shows the new step state during this same
            ' request.
            maestra.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If
        ' If any company still has unanswered factors, the state is written with 0402010201 as
        ' both step arguments and the menu is reloaded.
        If countresp > 0 Then
            Dim daoMapaSitio As SiteMapDao = SiteMapDao.ObtenerInstancia()
            Dim maestra As EncabezadoAudap = Me.Master
            daoMapaSitio.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "0402010201", "0402010201")
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            maestra.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If

    End Sub

    ''' <summary>
    ''' This handler relies on idEmpresa having been restored from lblIdEmpresa in Page_Load.
    ''' </summary>
    Protected Sub drpSectores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSectores.SelectedIndexChanged
        ''Listar las empresas para el sector seleccionado

        LlenarEmpresasAuditadas(CType(drpSectores.SelectedValue, Integer), idEmpresa)
    End Sub

    Protected Sub gvEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            ' The "VER" command carries the audited company id as its argument. It opens the
            ' questionnaire page with that id, the owning company, the period, the selected sector
            ' and the user.
            If e.CommandName = "VER" Then
                Dim idEmpresaAudi As Integer = e.CommandArgument
                Response.Redirect("ResponderCuestionarioFactores.aspx?IdEmpresaAuditada=" & idEmpresaAudi & "&IdEmpresa=" & idEmpresa & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The grid does not keep its data between requests, so the same query as
    ''' LlenarEmpresasAuditadas runs again. PageIndex is set before DataBind so the requested page
    ''' is the one rendered.
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging
        Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
                    Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio( _
                       Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        ' ejecutar metodos de Logica Negocio 
        Dim dsEmpresaSeleccionada As Com.Alvozo.LogicaNegocio.DsEmpresa
        dsEmpresaSeleccionada = servicio.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(CType(drpSectores.SelectedValue, Integer), idEmpresa, Request("periodoFiscal"))

        gvEmpresas.PageIndex = e.NewPageIndex
        gvEmpresas.DataSource = dsEmpresaSeleccionada
        gvEmpresas.DataBind()
    End Sub

    ''' <summary>
    ''' For each data row, the Si or No label is computed by repeating validaestados' per-factor
    ''' check for that single company. Its sector is looked up through CargarEmpresa using the id
    ''' held in the row's hidden label.
    ''' </summary>
    Protected Sub gvEmpresas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvEmpresas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblRespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            Dim lblIdEmpresaAuditada As Label = CType(e.Row.FindControl("lblidEmpresaAuditada"), Label)
            ''dao que se utiliza para la clase DsFactorRiesgoEntidadAuditada
            Dim vdao As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
            Dim respondido As Integer
            respondido = 0

            '''Servicio que usa la logica de negocio
            Dim servicio As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
            Dim servicioBandejaEntrada As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = _
            Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)

            Dim dsEmpresaSel As Com.Alvozo.LogicaNegocio.DsEmpresa
            dsEmpresaSel = servicioBandejaEntrada.CargarEmpresa(lblIdEmpresaAuditada.Text)

            Dim daoFactorRiesgo As New audPlaneacionAuditoria.audDaoFactorRiesgo
            Dim daofactoresRiesgoEntidad As New audPlaneacionAuditoria.audDaoFactorRiesgoEntidadAuditada
            Dim dsFactorRiesgoEntidadAuditada As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada
            ' The sector comes from the first company row, so a missing company makes this throw.
            dsFactorRiesgoEntidadAuditada = servicio.ConsultarFactoresRiesgoPorEntidadAuditada(lblIdEmpresaAuditada.Text, dsEmpresaSel.TblEmpresa(0).idSector, Request("periodoFiscal"), Request("idEmpresa"))
            For Each rowfactorRiesgoEntidadAuditada As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditadaRow In dsFactorRiesgoEntidadAuditada.TblFactorRiesgoEntidadAuditada
                Dim dsRespEmpresaSel As Com.Alvozo.LogicaNegocio.DsFactorRiesgoEntidadAuditada
                dsRespEmpresaSel = daofactoresRiesgoEntidad.ConsultarRespuestasSeleccionadasPorFactorRiesgoAndEntidadAuditora(rowfactorRiesgoEntidadAuditada.idFactorRiesgo, lblIdEmpresaAuditada.Text, Request("periodoFiscal"), Request("idEmpresa"))
                If dsRespEmpresaSel.TblFactorRiesgoEntidadAuditada.Count > 0 Then
                    rowfactorRiesgoEntidadAuditada.respondido = True
                Else
                    rowfactorRiesgoEntidadAuditada.respondido = False
                    ' Here respondido counts the unanswered factors of this row's company, and any
                    ' count above zero shows lblNo.
                    respondido = respondido + 1
                End If
            Next

            If respondido = 0 Then
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub
End Class
