Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports clsConstantes = Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Shows, for one company and fiscal period taken from the query string, the answers given to the
''' risk factors selected for an economic sector. The first request fills the master page menu and
''' breadcrumb, the company name, the sector list and the plan period label, and keeps the company
''' id in a label. Every request then selects the sector named in the query string and looks up its
''' selected risk factors. It then either passes the sector, company and fiscal year to the report
''' viewer or shows a localized message. The sector change handler repeats that lookup for the
''' drop-down's value.
''' </summary>
Public Class VerCuestionarioEntidadesVigiladas


    Inherits BasePage
    ''' <summary>
    ''' Page fields last only for one request because ASP.NET builds a new page object each time, so
    ''' the company id is carried across postbacks in lblIdEmpresa instead.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idSector As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            'establece ruta
            Dim EncabezadoMaster As EncabezadoAudap
            Dim cadenaParams As String
            EncabezadoMaster = Me.Master
            ' Shared by the menu and the breadcrumb so their links keep the same context. For
            ' example, IdEmpresa 5, PeriodoFiscal 7 and idUsuario 3 give
            ' "?idEmpresa=5&moduloplaneacion=2&PeriodoFiscal=7&idUsuario=3", and a missing item
            ' adds an empty value.
            cadenaParams = "?idEmpresa=" & Request.Item("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request.Item("PeriodoFiscal") & "&idUsuario=" & Request.Item("idUsuario")
            EncabezadoMaster.CargarMenuPlaneacionAnualExternas("040201", 8, cadenaParams, Request.Item("PeriodoFiscal"), Request.Item("IdEmpresa"))
            EncabezadoMaster.RutaPagina("0402010102", cadenaParams)
            ' Without a company id none of the loads below run, so the sector list stays unbound
            ' and the labels keep their markup values.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                'obtener el id y cargar el nombre
                idEmpresa = Request.Item("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                'Cargar  el listado de sectores  
                CargarSectoresEconomicos()

                ' The query value is converted to Integer on the call, so the period must be
                ' numeric.
                CargarperiodoAnnoFiscal(Request.Item("PeriodoFiscal"))
                lblIdEmpresa.Text = idEmpresa

            End If
        End If

        ' Restores the company id on postbacks, when the first-load block did not run.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        ' Runs on every request, so the sector always comes from the query string and overrides
        ' any value posted back by the drop-down.
        drpSectores.SelectedValue = Request.Item("idSector")

        If drpSectores.SelectedValue <> "" Then
            Dim lnPlaneacionAuditoria As IaudPlaneacionAuditoria
            Dim ldFactoriesgo As IaudDaoFactorRiesgo
            lnPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            ldFactoriesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)

            idSector = drpSectores.SelectedValue
            Dim dsFactoresriesgosector As DsFactorRiesgoSector
            dsFactoresriesgosector = ldFactoriesgo.ConsultarFactoresRiesgoPorSectorSeleccion(idSector, Request.Item("idEmpresa"), Request.Item("PeriodoFiscal"))
            ' And evaluates both sides, so the factor table is read even for sector 0. A sector id
            ' of 0, or a sector such as 3 that returns zero factor rows, leads to the message
            ' branch.
            If idSector > 0 And dsFactoresriesgosector.Tables(0).Rows.Count > 0 Then
                PanelContGrilla.Visible = True
                lblNoFactorSeleccionado.Visible = False

                Dim report1 As RespuestasfactorSeleccionSector = rvRespuestasFactorSeleccion.Report

                If Not IsNothing(Request.Item("IdEmpresa")) Then
                    ' The report takes its parameters from the query string, not from the
                    ' drop-down.
                    report1.IdSector = Request.Item("idSector")
                    report1.IdEmpresa = Request.Item("IdEmpresa")
                    report1.AnnoFiscal = Request.Item("periodoFiscal")
                    idEmpresa = Request.Item("IdEmpresa")
                End If
            Else
                lblNoFactorSeleccionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoFactroSeleccionado"))
                PanelContGrilla.Visible = False

                lblNoFactorSeleccionado.Visible = True
            End If

        End If
        ' Disabled after the selection is applied so the user cannot pick another sector; a
        ' disabled control also posts no value back.
        drpSectores.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills the plan period label from the first row returned for the fiscal year, joining its
    ''' start and end values with a hyphen (values A and B show as "A-B"). The data access object is
    ''' created directly rather than through the locator.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim lnaudPlanoaduitoria As IaudPlaneacionAuditoria
        Dim ldaudPlanoaduitoria As audDaoPlanAnualAuditoria
        Dim dsPlanoaduitoria As DataSet
        lnaudPlanoaduitoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ldaudPlanoaduitoria = New audDaoPlanAnualAuditoria
        dsPlanoaduitoria = ldaudPlanoaduitoria.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsPlanoaduitoria.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPlanoaduitoria.Tables(0).Rows(0).Item("FechaFin")
    End Sub



    'metodos para cargar los drop downs
    Protected Sub CargarSectoresEconomicos()
        ' Binds sector names as text and sector ids as values. The empty entry is added after
        ' DataBind because binding replaces the list items.
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsSectorEconomico As DsSectorEconomico
        dsSectorEconomico = configuracionEmpresa.ConsultarSectorEconomico

        drpSectores.DataSource = dsSectorEconomico
        drpSectores.DataTextField = dsSectorEconomico.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dsSectorEconomico.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()
        WebCambios.adicionaVacioADropDownSeleccione(drpSectores)
    End Sub

    ''' <summary>
    ''' Shows the name from the first returned row; when the company is not found, both the name
    ''' label and its caption label are hidden instead of showing a blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsempresa As DsEmpresa
        dsempresa = configuracionEmpresa.CargarEmpresa(idEmpresa)
        If dsempresa.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = dsempresa.TblEmpresa.Item(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Repeats the sector lookup from Page_Load for the value chosen in the drop-down. An empty
    ''' selection changes nothing, so the panel and message keep their previous state.
    ''' </summary>
    Private Sub drpSectores_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpSectores.SelectedIndexChanged
        If drpSectores.SelectedValue <> "" Then
            'obtiene al identificacion del sector seleccionado en drop down list
            Dim lnPlaneacionAuditoria As IaudPlaneacionAuditoria
            Dim ldFactoriesgo As IaudDaoFactorRiesgo
            lnPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            ldFactoriesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoFactorRiesgo)

            idSector = drpSectores.SelectedValue
            Dim dsFactoresriesgosector As DsFactorRiesgoSector
            ' The lookup uses the drop-down value, whereas the report parameters below come from
            ' the query string.
            dsFactoresriesgosector = ldFactoriesgo.ConsultarFactoresRiesgoPorSectorSeleccion(idSector, Request.Item("idEmpresa"), Request.Item("periodoFiscal"))
            ' Same rule as on load: a positive id with at least one factor row shows the report,
            ' and anything else shows the message.
            If idSector > 0 And dsFactoresriesgosector.Tables(0).Rows.Count > 0 Then
                PanelContGrilla.Visible = True
                lblNoFactorSeleccionado.Visible = False

                Dim report1 As RespuestasfactorSeleccionSector = rvRespuestasFactorSeleccion.Report

                If Not IsNothing(Request.Item("IdEmpresa")) Then
                    report1.IdSector = Request.Item("idSector")
                    report1.IdEmpresa = Request.Item("IdEmpresa")
                    report1.AnnoFiscal = Request.Item("periodoFiscal")
                    idEmpresa = Request.Item("IdEmpresa")
                End If
            Else
                lblNoFactorSeleccionado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoFactroSeleccionado"))
                PanelContGrilla.Visible = False

                lblNoFactorSeleccionado.Visible = True
            End If

        End If
    End Sub
End Class
