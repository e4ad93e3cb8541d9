Imports System.Web.HttpContext
Imports System.Web.UI
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.Reportes
Imports Telerik.ReportViewer.WebForms

''' <summary>
''' Shows how the audited entities of one company rank by risk exposure in one economic sector and
''' fiscal period, with the company, period and user taken from the query string. On the first
''' request the page fills the sector list, the company name and the period label. Binding the
''' sectors then runs the calculation for the first sector and shows the results in a grid and a
''' Telerik chart. Changing the sector repeats that calculation and display. The grid's row command
''' and the report button redirect to other pages, carrying the same query values forward.
''' </summary>
Public Class VerPriorizacionEntidadSegunExpoARiesgo
    Inherits BasePage
    ''' <summary>
    ''' Instance fields are rebuilt on every request, so this is reloaded in Page_Load from
    ''' lblIdEmpresa, whose text survives postbacks.
    ''' </summary>
    Dim idEmpresa As Integer

#Region "Property"
#End Region
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            ' Builds the planning menu, appending company, module, period and user to its links so
            ' navigation keeps the same context.
            CType(Me.Master, EncabezadoAudap).CargarMenuPlaneacionAnualExternas("040201", 8, "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"), CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            If Not IsNothing(Request("IdEmpresa")) Then
                ConsultarSectoresEconomicosAuditados(CInt(Request("IdEmpresa")))
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
                lblIdEmpresa.Text = Request("IdEmpresa")
                idEmpresa = CInt(lblIdEmpresa.Text)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
            End If
        End If
        ' Runs on every request, including dropdown and button postbacks, so the event handlers
        ' that run after Page_Load see the company id.
        If Not lblIdEmpresa.Text = "" Then   'evento  clic del button 
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first row of the fiscal-year query and shows it as start and end joined by a
    ''' hyphen; Rows(0) throws if the query returns no rows.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim audControl As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim audDao As New audDaoPlanAnualAuditoria
        Dim datos As DataSet = audDao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = datos.Tables(0).Rows(0).Item("FechaInicio") & "-" & datos.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    ''' <summary>
    ''' Takes the name from the first company row returned for the id.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim configurarEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = configurarEmpresas.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    Protected Sub ConsultarSectoresEconomicosAuditados(ByVal idEmpresa As Integer)
        ''Se instancia el objeto para acceder a los metodos de logica de negocio.
        Dim audControl As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        ''Se define el objeto que captura el dataset con los sectores economicos.
        Dim dsSectores As DsSectorEconomico = audControl.ConsultarSectoresEconomicosAuditadosPorEmpresa(idEmpresa)

        drpSectores.DataSource = dsSectores
        drpSectores.DataTextField = dsSectores.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dsSectores.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        ' After DataBind the list selects its first item, so this is the first sector's id; with
        ' no sectors it is empty, nothing is calculated and the grid and report keep their markup
        ' state.
        If drpSectores.SelectedValue <> "" Then
            LlenarEmpresasAuditadas(CInt(drpSectores.SelectedValue), idEmpresa, CInt(Request("PeriodoFiscal")))
        End If
    End Sub
    ''' <summary>
    ''' Runs both prioritization calculations for the sector, company and period, then reads the
    ''' stored results for that same sector, company and period to fill the grid and configure the
    ''' report.
    ''' </summary>
    Private Sub LlenarEmpresasAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer)
        Dim audControl As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        ' Calcula la priorizacion de resultados segun la exposicion a riesgos por factor
        audControl.CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor(idSector, idEmpresa, annoFiscal, CInt(Request("moduloplaneacion")), CInt(Request("idEmpresa")))

        'Calcula los resultados de la priorización de las entidades auditadas para el sistema de expo a riesgos.
        audControl.CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas(idSector, idEmpresa, annoFiscal, CInt(Request("idEmpresa")))

        Dim configurarEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configurarEmpresas.CargarEmpresa(idEmpresa)

        ' ASP.NET query-string lookups ignore case, so periodoFiscal reads the same value as
        ' PeriodoFiscal.
        Dim dsHisExpoARiesgos As DsHistoricoExpoARiesgos = audControl.ConsultarResultadosPriorizacionSegunExpoARiesgos(idSector, idEmpresa, CInt(Request("periodoFiscal")))
        ' With no result rows, the grid and the chart are hidden and a localized message is shown
        ' instead.
        If (dsHisExpoARiesgos.Tables(0).Rows.Count <= 0) Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEmpresaNoPriorizada")))
            lblNoEmpresa.Visible = True
            rvResultadosExpoRiesgo.Visible = False
        Else
            gvEmpresas.DataSource = dsHisExpoARiesgos
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False
            '' Reportes
            ''instanciar reporte a cargar. Como recibe parámetros, debe ser cargado.
            ''Se hace cast al reporte.
            Dim reporte As ReporteGraficaExpoRiesgoEntidades = CType(rvResultadosExpoRiesgo.Report, ReporteGraficaExpoRiesgoEntidades)

            reporte.IdEmpresa = idEmpresa
            reporte.IdSector = CInt(drpSectores.SelectedValue)
            reporte.AnnoFiscal = CInt(Request("periodoFiscal"))
            lblNoEmpresa.Visible = False
            rvResultadosExpoRiesgo.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The company id here comes from the field restored in Page_Load.
    ''' </summary>
    Protected Sub drpSectores_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSectores.SelectedIndexChanged
        'Si se cambio el sector, se recarga el gridview.
        LlenarEmpresasAuditadas(CInt(drpSectores.SelectedValue), idEmpresa, CInt(Request("PeriodoFiscal")))
    End Sub

    ''' <summary>
    ''' Only the "VER" command is handled. Its argument is passed on as IdEmpresaAuditada, together
    ''' with the current sector and the incoming query values. Only business-logic exceptions are
    ''' caught and shown in ucErroresLN.
    ''' </summary>
    Protected Sub gvEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If e.CommandName = "VER" Then
                Dim index As Integer = CInt(e.CommandArgument)
                Response.Redirect("VerFactoresSegunExpoRiesgoPorEntidadAuditada.aspx?IdEmpresaAuditada=" & index & "&idEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ' Muestra los mensajes de error
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the prioritization report for the current company, the selected sector and the
    ''' incoming period.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/audPlaneacionAuditoria/ReportePriorizacionEntidadesPorNivelSeg.aspx?IdEmpresa=" & CStr(idEmpresa) & "&IdSector=" & drpSectores.SelectedValue & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
