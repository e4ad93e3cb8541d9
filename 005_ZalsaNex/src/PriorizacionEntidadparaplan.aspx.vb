Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.Reportes
Imports System.Data.SqlClient
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports System.Web.UI.WebControls

''' <summary>
''' Shows how a company's audited entities rank by required security level within one economic
''' sector for a fiscal period, as a grid plus a chart report. On the first request it builds the
''' planning menu, fills the company-name and fiscal-period labels, and binds the sector dropdown,
''' which immediately loads the grid for the first sector. The idEmpresa field is rebuilt on every
''' request from lblIdEmpresa, so the sector change handler and the report button depend on
''' Page_Load having run first. A grid row's "VER" command and the report button each redirect to
''' another page, forwarding the query-string values.
''' </summary>
Public Class PriorizacionEntidadparaplan
    Inherits BasePage
    'Declaramos el identificador de la Empresas

    Dim idEmpresa As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reset on every request so the error list appears only when the row-command handler just
        ' filled it.
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            Dim paginaMaestra As EncabezadoAudap = Me.Master
            ' Query string handed to the menu; the module is fixed at 2 here, while the redirects
            ' forward whatever moduloplaneacion arrived.
            Dim param As String = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")

            paginaMaestra.CargarMenuPlaneacionAnualExternas("040201", 8, param, Request("PeriodoFiscal"), Request("IdEmpresa"))
            ' Without IdEmpresa none of the loaders run and the labels, dropdown and grid stay
            ' empty.
            If Not IsNothing(Request("IdEmpresa")) Then
                ConsultarSectoresEconomicosAuditados(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
                lblIdEmpresa.Text = Request("IdEmpresa")
                ' Implicit string-to-Integer conversion, e.g. "15" becomes 15.
                idEmpresa = lblIdEmpresa.Text
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If

        End If
        ' The field starts at 0 on each new page instance, but the label keeps its text across
        ' postbacks, so the company id is restored from it here.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daopa As New audDaoPlanAnualAuditoria
        Dim ds As DataSet = daopa.ConsultarAnnoFiscal(annoFiscal)
        ' Reads only the first row of the first table and joins start and end with a hyphen.
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Sub


    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As IaudConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = servicio.CargarEmpresa(idEmpresa)
        ' Takes the name from the first company row returned.
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub

    'Carga los sectores economicos auditados segun la empresa para el drop down list
    Protected Sub ConsultarSectoresEconomicosAuditados(ByVal idEmpresa As Integer)
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsSector As DsSectorEconomico
        dsSector = servicio.ConsultarSectoresEconomicosAuditadosPorEmpresa(idEmpresa)
        drpSectores.DataSource = dsSector
        drpSectores.DataTextField = dsSector.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dsSector.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        ' After DataBind the first sector is selected, so the grid shows that sector; with no
        ' sectors the grid and report keep their markup state.
        If drpSectores.Items.Count > 0 Then
            LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa, Request("PeriodoFiscal"))
        End If
    End Sub

    Private Sub LlenarEmpresasAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer)
        Dim ds As DsHistoricoNivelSeguridad
        Dim servicio As IaudPlaneacionAuditoria
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ds = servicio.ConsultarResultadosPriorizacionSegunNivelSeguridad(idSector, idEmpresa, annoFiscal)
        ' No prioritized entities: hide grid and chart and show the localized message instead.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEmpresaNoPriorizada")))
            lblNoEmpresa.Visible = True
            rvNivelesSeg.Visible = False
        Else
            gvEmpresas.DataSource = ds
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False
            ' The report object receives the same company and sector as the grid so both show the
            ' same selection.
            Dim obj As ReporteGraficaNivelSegRequerido
            obj = rvNivelesSeg.Report
            obj.IdEmpresa = idEmpresa
            obj.IdSector = drpSectores.SelectedValue
            lblNoEmpresa.Visible = False
            rvNivelesSeg.Visible = True
        End If

    End Sub
    Protected Sub drpSectores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSectores.SelectedIndexChanged
        ' Change events fire after Page_Load, so idEmpresa has already been restored from the
        ' label.
        LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa, Request("PeriodoFiscal"))
    End Sub


    Protected Sub gvEmpresas_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If e.CommandName = "VER" Then
                Dim index As Integer
                ' The row's command argument is converted to Integer and forwarded as
                ' IdEmpresaAuditada.
                index = e.CommandArgument
                Response.Redirect("VerFactoresSegunNivelSegAndEmpresaAud.aspx?idEmpresa=" + Request("idEmpresa") + "&IdEmpresaAuditada=" & index & "&IdSector=" & drpSectores.SelectedValue & "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            End If

        Catch ex As ExceptionLogicaNegocio
            ' Only ExceptionLogicaNegocio is caught and shown in the error control.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Uses the restored field for the company and the currently selected sector.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionEntidadesPorNivelSeg.aspx?IdEmpresa=" & idEmpresa & "&IdSector=" + drpSectores.SelectedValue + "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
    End Sub

End Class
