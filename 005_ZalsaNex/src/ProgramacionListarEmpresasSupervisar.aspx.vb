Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacion
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Lists the companies audited by the auditing company and fiscal period named in the query string,
''' marks each with whether it has external follow-ups, and keeps the planning menu's step states in
''' line with that. On first load the page builds the header menu and route, fills the grid, and
''' loads the company name and the fiscal period. It also stores the company id in a label so
''' postbacks can recover it. Binding the grid runs the row-formatting handler, which counts rows
''' without follow-up. The fill routine reads that count right after binding to choose which menu
''' step to mark as done. Paging reloads the data, and the view command redirects to the supervision
''' list for the chosen company.
''' </summary>
Public Class ProgramacionListarEmpresasSupervisar
    Inherits BasePage

    ''' <summary>
    ''' Auditing company id; on first load it comes from the query string, and on every request it
    ''' is restored from lblIdEmpresa so row commands can use it.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Count of bound rows shown as "No"; the page object is rebuilt per request, so it starts at
    ''' zero each time and only reflects the latest DataBind.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Query string shared by the menu and route calls.
    ''' </summary>
    Dim parametros As String
    Dim daoSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()

#Region "Metodos Basicos"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            Dim encabezado As EncabezadoAudap
            encabezado = DirectCast(Master, EncabezadoAudap)
            ' For IdEmpresa=5, PeriodoFiscal=7 and idUsuario=3 this yields
            ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=7&idUsuario=3"; moduloplaneacion is
            ' fixed at 2.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            encabezado.RutaPagina("0402010401", parametros)


            If Not IsNothing(Request("ProgramacionVisita")) Then
                ' HTML-encoded because the text comes straight from the request and is written
                ' into the page.
                lblProgramacionVisitas.Text = Server.HtmlEncode(Request("ProgramacionVisita"))
            End If

            If Not IsNothing(Request("IdEmpresa")) Then
                ' The grid is filled before lblIdEmpresa is set; this is fine because the fill
                ' routine reads its ids from the request, not from the field.
                LlenarEmpresasAuditadas(CInt(Request("IdEmpresa")))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
                ' PeriodoFiscal is converted here without its own presence check, so the page
                ' relies on it arriving together with IdEmpresa.
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If

        End If

        ' Runs on postbacks too: the label's text survives in view state, so it restores the id
        ' that RowCommand puts into the redirect.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows the plan period as start and end joined by a dash, taken from the first row only; for
    ''' FechaInicio "A" and FechaFin "B" the label reads "A-B".
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim audLn As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audDao As New audDaoPlanAnualAuditoria
        Dim dsPlanAnualAud As DataSet
        dsPlanAnualAud = audDao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsPlanAnualAud.Tables(0).Rows(0)("FechaInicio") & "-" & _
                                    dsPlanAnualAud.Tables(0).Rows(0)("FechaFin")
    End Sub

    ''' <summary>
    ''' Shows the name from the first company row returned for the given id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresaConsulta As Integer)
        Dim empresaLn As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresaDatos As DsEmpresa
        dsEmpresaDatos = empresaLn.CargarEmpresa(idEmpresaConsulta)
        lblNombreEmpresa.Text = dsEmpresaDatos.TblEmpresa(0).nombreEmpresa
    End Sub

    Private Sub LlenarEmpresasAuditadas(ByVal idEmpresa As Integer)
        Dim Daoempresas As New audDaoEmpresa
        Dim dsEmpresaAuditada As DsEmpresaXAuditar
        Dim dsSeguimientoExternos As DsSeguimientoExternas
        Dim dsMaximopaso As DataSet

        ' Rows come back with a segimiento column that the loop below sets per row before the grid
        ' sees the data.
        dsEmpresaAuditada = Daoempresas.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idEmpresa"), Request("PeriodoFiscal"))

        For Each fila As DsEmpresaXAuditar.TblEmpresaXAuditarRow In dsEmpresaAuditada.TblEmpresaXAuditar

            Dim daoSeguimiento = New audDaoSeguimiento
            dsSeguimientoExternos = daoSeguimiento.ConsultarSeguimientosExternas(fila.idEmpresa, Request("idEmpresa"), Request("periodoFiscal"))
            ' A company counts as followed up as soon as at least one external follow-up row
            ' exists for it under this auditor and period.
            If dsSeguimientoExternos.TblSeguimiento.Count > 0 Then
                fila.segimiento = True
            Else
                fila.segimiento = False
            End If

        Next

        If dsEmpresaAuditada.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoEmpresa.Visible = True
        Else
            gvEmpresas.DataSource = dsEmpresaAuditada
            ' DataBind fires gvEmpresas_RowDataBound for each row of the current page, which is
            ' what fills contador before the checks below.
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False

            Dim daoEstadosPlaneacion As New audDaoEstadosPlaneacion
            dsMaximopaso = daoEstadosPlaneacion.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))

            ' When every bound row has follow-up and the highest finished step is below the
            ' request's id value, step 0402010403 is marked "T" and the menu is rebuilt to show
            ' it.
            If contador = 0 And dsMaximopaso.Tables(0).Rows(0)("maximo") < Request("id") Then
                Dim encabezado As EncabezadoAudap
                encabezado = DirectCast(Master, EncabezadoAudap)
                daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010403")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))

            End If

            'esta consulta se ejecuta si el menu programacion visitas esta completo
            If contador > 0 Then
                Dim encabezado As EncabezadoAudap
                encabezado = DirectCast(Master, EncabezadoAudap)
                daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010401")
                parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            End If
        End If

    End Sub

    Protected Sub gvEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvEmpresas.RowCommand

        Try
            If e.CommandName = "VER" Then
                ' The command argument must hold the audited company's id as an integer; the
                ' conversion throws otherwise.
                Dim idEmpresaAuditada As Integer = CType(e.CommandArgument, Integer)
                Response.Redirect("ListarTrabajosPlanAnualSupervisar.aspx?IdEmpresaAuditada=" & CStr(idEmpresaAuditada) & "&IdEmpresaAuditora=" & CStr(idEmpresa) & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The grid keeps no data source between requests, so the list and its follow-up flags are
    ''' queried again before the new page index is bound. Unlike the first load, no menu state is
    ''' updated here.
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging
        Dim daoEmpresas As New audDaoEmpresa
        Dim dsEmpresa As DsEmpresaXAuditar

        dsEmpresa = daoEmpresas.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idEmpresa"), Request("PeriodoFiscal"))
        For Each fila As DsEmpresaXAuditar.TblEmpresaXAuditarRow In dsEmpresa.TblEmpresaXAuditar
            Dim daoSeguimiento As New audDaoSeguimiento
            Dim dsSeguimientoExternos As DsSeguimientoExternas
            dsSeguimientoExternos = daoSeguimiento.ConsultarSeguimientosExternas(fila.idEmpresa, Request("idEmpresa"), Request("periodoFiscal"))
            fila.segimiento = (dsSeguimientoExternos.TblSeguimiento.Count > 0)
        Next
        gvEmpresas.PageIndex = e.NewPageIndex
        gvEmpresas.DataSource = dsEmpresa
        gvEmpresas.DataBind()

    End Sub
#End Region

#Region "Mtetodos de formato"
    Protected Sub gvEmpresas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvEmpresas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblChk As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblRespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            Dim lblresponder As Label = CType(e.Row.FindControl("lblResponder"), Label)
            ' lblSi holds the row's follow-up flag as text, so only the exact string "True" counts
            ' as yes.
            If lblChk.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                ' Each "No" row adds one; LlenarEmpresasAuditadas reads this total right after its
                ' DataBind.
                contador = contador + 1
            End If

        End If
    End Sub

   
#End Region

End Class
