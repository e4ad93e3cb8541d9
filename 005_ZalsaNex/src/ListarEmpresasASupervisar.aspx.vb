Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Shows the companies selected for supervision in one fiscal period and, for a chosen work, its
''' follow-ups. The company id and fiscal period come from the query string. On the first load the
''' page builds the planning menu, shows the company name and the period dates, and stores the id in
''' lblIdEmpresa so later postbacks can read it back. The companies grid is rebound on every
''' request, and its row commands either redirect to the follow-up page or fill the follow-ups grid
''' below it.
''' </summary>
Public Class ListarEmpresasASupervisar
    Inherits BasePage
    ''' <summary>
    ''' Page fields are recreated on every request, so this value is restored from lblIdEmpresa in
    ''' Page_Load before any grid event uses it.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idSector As Integer
    Dim idCategoriaRiesgo As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' Query string for the menu links, which passes the company, period and user on and
            ' marks the planning module as 1.
            Dim idsesion As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" _
                    & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenuPlaneacionAnualInternas("040202", 8, idsesion, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            If Not (IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                lblIdEmpresa.Text = CStr(idEmpresa)
            End If
            ' When IdEmpresa is absent the field keeps its default, so the label holds "0" and
            ' later postbacks use company 0.
            lblIdEmpresa.Text = CStr(idEmpresa)
        End If
        ' On postbacks the label's text, kept in view state, is the only place the company id
        ' survives between requests.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        LlenarEmpresas()

    End Sub
    ''' <summary>
    ''' Needs at least one row for the fiscal year; it reads only the first row, for example start
    ''' 2020 and end 2021 give "2020-2021".
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        Dim dao As audDaoPlanAnualAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        dao = New audDaoPlanAnualAuditoria
        Dim ds As DataSet
        ds = dao.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Sub
    ''' <summary>
    ''' Reads the company and period from the query string rather than the field, so the grid
    ''' follows the URL on every request.
    ''' </summary>
    Private Sub LlenarEmpresas()

        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEmpresaAuditoria
        ds = servicio.ConsultarEmpresasSeleccionadas(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        gvListaEmpresas.DataSource = ds
        gvListaEmpresas.DataBind()
        gvListaEmpresas.Visible = True

    End Sub
    ''' <summary>
    ''' An unknown company still has its id shown, but the name label is hidden instead of left
    ''' blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim config As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = config.CargarEmpresa(idEmpresa)
        If dsEmpresa.TblEmpresa.Count > 0 Then
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblNombreEmpresa.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Follow-ups are filtered by work, company and period; an empty result hides the grid and
    ''' shows the localized "no follow-up" message.
    ''' </summary>
    Private Sub llenarSeguimientos(ByVal idTrabajoAuditoria As Integer)
        Dim dao As New audDaoSeguimiento
        Dim ds As DsSeguimiento
        ds = dao.ConsultarSeguimientos(idTrabajoAuditoria, CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        If ds.Tables(0).Rows.Count <= 0 Then
            gvSeguimientos.Visible = False
            lblNoSeguimiento.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoSeguimiento")))
            lblNoSeguimiento.Visible = True
            Return
        End If
        lblNoSeguimiento.Visible = False
        gvSeguimientos.DataSource = ds
        gvSeguimientos.DataBind()
        gvSeguimientos.Visible = True
    End Sub

#Region "GridView"
    Protected Sub gvListaEmpresas_RowCommand(ByVal sender As Object, _
               ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) _
               Handles gvListaEmpresas.RowCommand
        Try

            ' CommandArgument holds the audit work id in both commands; RESPONDER sends it to the
            ' follow-up page as idTrabajo with module 2.
            If e.CommandName = "RESPONDER" Then
                Response.Redirect("SeguimientoAuditorias.aspx?idEmpresa=" & idEmpresa & "&idTrabajo=" & e.CommandArgument _
                     & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

            ElseIf e.CommandName = "VER" Then
                gvListaEmpresas.SelectedRowStyle.BackColor = Drawing.Color.Blue
                gvListaEmpresas.SelectedRowStyle.ForeColor = Drawing.Color.Red
                ' The button's NamingContainer is its GridViewRow, which gives the index used to
                ' highlight the clicked row.
                Dim fila As GridViewRow = CType(CType(e.CommandSource, System.Web.UI.Control).NamingContainer, GridViewRow)
                gvListaEmpresas.SelectedIndex = fila.RowIndex
                llenarSeguimientos(CInt(e.CommandArgument))

            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub gvListaEmpresas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEmpresas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblIndicado As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblRespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            Dim lblResponder As Label = CType(e.Row.FindControl("lblResponder"), Label)
            ' The hidden lblSi holds the bound flag as text, so a match with "True" shows the
            ' localized Yes and anything else shows No; the action text is the same in both
            ' branches.
            If lblIndicado.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")))
                lblResponder.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblDetallarPlan")))
            Else
                lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                lblResponder.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblDetallarPlan")))
            End If

        End If
    End Sub
#End Region
End Class
