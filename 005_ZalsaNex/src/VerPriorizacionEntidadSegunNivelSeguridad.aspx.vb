Imports System.Data
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core.Seguridad
Imports Telerik.Reporting
Imports Com.Alvozo.Reportes

''' <summary>
''' Shows the audited entities of one economic sector, prioritized by required security level, for
''' the entity and fiscal period given in the query string, as a grid and as a Telerik chart report.
''' On the first load it builds the master page menu and breadcrumb, fills the sector list, the
''' entity name and the period label, and checks the planning state. Changing the sector refills the
''' grid. Before the results are read, the prioritization of every audited entity is recalculated
''' through the planning service. Row commands and the report button redirect with the same
''' query-string values.
''' </summary>
Public Class VerPriorizacionEntidadSegunNivelSeguridad
    Inherits BasePage

    ''' <summary>
    ''' Page fields are lost between requests, so Page_Load copies this value back from lblIdEmpresa
    ''' on every request. The label keeps the value from the first load in view state.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Query string handed to the master page menu. Page_Load and validarestados build it the same
    ''' way.
    ''' </summary>
    Dim parametros As String
#Region "Load"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request, so an error shown on an earlier postback does not stay on
        ' screen.
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            Dim maestro As EncabezadoAudap = CType(Master, EncabezadoAudap)
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            maestro.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            maestro.RutaPagina("0402010202", parametros)
            ' Without IdEmpresa the menu is still built, but no data is loaded and the label stays
            ' empty.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ConsultarSectoresEconomicosAuditados(Request.Item("IdEmpresa"))
                CargarNombreEmpresa(Request.Item("IdEmpresa"))
                lblIdEmpresa.Text = Request.Item("IdEmpresa")
                idEmpresa = lblIdEmpresa.Text
                ' CInt throws if PeriodoFiscal is missing or not numeric.
                CargarperiodoAnnoFiscal(CInt(Request.Item("PeriodoFiscal")))
                validarestados()
            End If
        End If

        ' On postbacks this is the only source of idEmpresa, so drpSectores_SelectedIndexChanged
        ' and btnReporte_Click rely on it.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim negEvaluacionAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
                                   CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), _
                                         audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim daoConsultaplaes As New audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dsanno As DataSet
        dsanno = daoConsultaplaes.ConsultarAnnoFiscal(annoFiscal)
        ' Only the first row is read, and an empty result throws. The label shows the start and
        ' end values joined by a dash.
        lblPeriodoPlanAuditoria.Text = dsanno.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsanno.Tables(0).Rows(0).Item("FechaFin")
    End Sub
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim negConfiguracionEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa = _
                                               CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), _
                                                     audConfiguracionEmpresa.IaudConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa = negConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    Protected Sub ConsultarSectoresEconomicosAuditados(ByVal idEmpresa As Integer)
        Dim daoSectorEconomico As New audConfiguracionEmpresa.audDaoSectorEconomico
        ' The sectors are queried with the request's idEmpresa and periodoFiscal, not with the
        ' method's parameter.
        Dim dsSector As DsSectorEconomico = _
              daoSectorEconomico.ConsultarSectorPlaneacionExternas(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        For Each dr As DataRow In dsSector.Tables(0).Rows
            ' Prefixes each name with its id before binding, so sector 3 named "Comercio" is
            ' listed as "3-Comercio".
            dr.Item("nombreSector") = dr.Item("idSector") & "-" & dr.Item("nombreSector")
        Next
        drpSectores.DataSource = dsSector
        drpSectores.DataTextField = dsSector.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dsSector.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        ' After binding, the first sector is the selected value. With no sectors the grid, the
        ' message and the report are left as they were.
        If drpSectores.Items.Count > 0 Then
            LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa, CInt(Request("PeriodoFiscal")))
        End If
    End Sub

    Private Sub LlenarEmpresasAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer, annoFiscal As Integer)
        Dim negEvaluacionAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = _
                                    CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), _
                                          audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim daoEmpresa As New audConfiguracionEmpresa.audDaoEmpresa
        Dim posicion As Integer = 0
        ' Lists every audited entity of the requesting entity and period, whichever sector is
        ' selected.
        Dim dsEmpresasAuditada As DataSet = daoEmpresa.ReporteEmpresasAuditadasPorEntidad(CInt(Request("idempresa")), CInt(Request("periodoFiscal")))
        ' posicion points to the same row as drEmp. For each entity the factor results are
        ' calculated first and the prioritization second, so the second call works on fresh
        ' results.
        For Each drEmp As DataRow In dsEmpresasAuditada.Tables(0).Rows
            negEvaluacionAuditoria.CalcularResultadosPriorizacionSegunExpoARiesgosPorFactor _
            (dsEmpresasAuditada.Tables(0).Rows(posicion).Item("idSector").ToString, dsEmpresasAuditada.Tables(0).Rows(posicion).Item("idEmpresasel").ToString, CInt(Request("periodoFiscal")), CInt(Request("moduloplaneacion")), CInt(Request("idEmpresa")))

            negEvaluacionAuditoria.CalcularPriorizacionExpoRiesgosParaEntidadesAuditadas _
            (dsEmpresasAuditada.Tables(0).Rows(posicion).Item("idSector").ToString, dsEmpresasAuditada.Tables(0).Rows(posicion).Item("idEmpresasel").ToString, CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

            posicion += 1
        Next


        ' Unlike the recalculation above, this query is limited to the idSector passed in.
        Dim dsPriorizacionEntidadesSegNivelSeg As DsHistoricoNivelSeguridad = _
                                negEvaluacionAuditoria.ConsultarResultadosPriorizacionSegunNivelSeguridad(idSector, idEmpresa, annoFiscal)

        ' With no rows, the grid and the report are hidden and a localized message is shown
        ' instead.
        If dsPriorizacionEntidadesSegNivelSeg.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblNoEmpresa.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblEmpresaNoPriorizada"), String))
            lblNoEmpresa.Visible = True
            rvNivelesSeg.Visible = False
        Else
            gvEmpresas.DataSource = dsPriorizacionEntidadesSegNivelSeg
            gvEmpresas.DataBind()
            gvEmpresas.Visible = True
            lblNoEmpresa.Visible = False

            ' The report instance held by the viewer gets the entity, the selected sector and the
            ' period, and these act as its parameters.
            Dim repNivelesSeg As ReporteGraficaNivelSegRequerido = CType(rvNivelesSeg.Report, ReporteGraficaNivelSegRequerido)
            repNivelesSeg.IdEmpresa = idEmpresa
            repNivelesSeg.IdSector = CInt(drpSectores.SelectedValue)
            repNivelesSeg.AnnoFiscal = CInt(Request("PeriodoFiscal"))
            lblNoEmpresa.Visible = False
            rvNivelesSeg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' If planning history exists and the highest finished step is below the request's id, the
    ''' planning step is marked "T" and the menu is reloaded to show the new state.
    ''' </summary>
    Public Sub validarestados()
        Dim dao As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dspasoTerminado As DataSet = dao.ConsultarMaximopasoTerminadoexternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        Dim dshistorico As DataSet = dao.ConsultarHistorico(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        ' And evaluates both operands, so dspasoTerminado needs at least one row even when there
        ' is no history.
        If ((dshistorico.Tables(0).Rows.Count > 0) And
            (dspasoTerminado.Tables(0).Rows(0).Item("maximo") < (Request("id")))) Then
            Dim sitemap As Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
            sitemap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"),
                                                CInt(Request("periodoFiscal")), "T", "040201", "0402010301")

            ' Rebuilt here because on the first load this runs after Page_Load has set it, and the
            ' menu needs the same parameters again.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            Dim maestro As EncabezadoAudap = CType(Master, EncabezadoAudap)
            maestro.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
        End If

    End Sub

    ''' <summary>
    ''' Page_Load runs before this handler, so idEmpresa has already been restored from the label.
    ''' </summary>
    Protected Sub drpSectores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSectores.SelectedIndexChanged
        LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa, CInt(Request("PeriodoFiscal")))
    End Sub
#End Region
    Protected Sub gvEmpresas_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvEmpresas.RowCommand
        Try
            If e.CommandName = "VER" Then
                ' The grid markup supplies CommandArgument, and it is sent on as
                ' IdEmpresaAuditada.
                Dim fila As Integer = CInt(e.CommandArgument)
                Response.Redirect("PriorizacionExterna.aspx?idEmpresa=" & Request("idEmpresa") & "&IdEmpresaAuditada=" & fila & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&IdSector=" & drpSectores.SelectedValue & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are caught and shown in the error control. Any other
            ' exception propagates.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click

        ' Passes the restored idEmpresa and the currently selected sector to the printable report
        ' page.
        Response.Redirect("~/Reportes/audPlaneacionAuditoria/ReportePriorizacionEntidadesPorNivelSeg.aspx?IdEmpresa=" & idEmpresa & "&IdSector=" & drpSectores.SelectedValue & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub

End Class
