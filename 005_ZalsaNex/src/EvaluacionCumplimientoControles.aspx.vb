Imports System.Web.UI
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Telerik.Reporting
Imports System.Web
Imports LocalizadorDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos
Imports LocalizadorNegocio = Com.Alvozo.LogicaNegocio.LocalizadorServicios
Imports Com.Alvozo.Comunes.Constantes
Imports AccesoDatos = Com.Alvozo.AccesoDatos

Imports AccesoDatosImpl = Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports LogicaNegocio = Com.Alvozo.LogicaNegocio

Partial Public Class EvaluacionCumplimientoControles
    Inherits BasePage

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Page fields do not survive between requests; idEmpresa is filled again from the request on
    ''' each load that has IdEmpresa.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' The database handle is obtained from the data-access locator on each load and passed to the
    ''' study DAO.
    ''' </summary>
    Private db As AccesoDatos.IDataBase
    ''' <summary>
    ''' A new DAO is created with every page instance by the field initializer.
    ''' </summary>
    Private daoEstudio As New AccesoDatosImpl.DaoEstudio
    ''' <summary>
    ''' Holds the study record looked up by idEstudio on each load.
    ''' </summary>
    Private Tipoestudio As LogicaNegocio.DsEstudio
#End Region


#Region "INICIO"
    ''' <summary>
    ''' Unlike the other report pages here, the report parameters are set on every load, postbacks
    ''' included. Only the menu setup runs once.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("IdEmpresa"), "&idEstudio=", Request.Item("idEstudio"), "&idUsuario=", Request.Item("idUsuario"))
            ' The menu is loaded with level 8 and the study before the company, matching the
            ' CargarMenu argument order used elsewhere.
            headerMaster.CargarMenu("0404", 8, strQueryString, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            headerMaster.RutaPagina("0404060202", strQueryString)
            ' Reads IdEmpresa on the first request. The block below assigns it again whenever the
            ' value is present.
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If

        End If 'not postback

        ' Casts the viewer's report to the compliance evaluation type; the cast throws if the
        ' markup hosts another report class.
        Dim report As Com.Alvozo.Reportes.EvaluacionCumplimientoControles = CType(Me.rvHallazgos.Report, Com.Alvozo.Reportes.EvaluacionCumplimientoControles) 'Instancio el reporte
        ' With no IdEmpresa, no database access happens and the report keeps its default
        ' parameters.
        If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
            db = CType(LocalizadorDataBase.ObtenerServicio(LocalizadorDataBase.DataBase), AccesoDatos.IDataBase)
            ' The study lookup uses CInt on idEstudio, so a missing or non-numeric study value
            ' throws before any report parameter is set.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            report.IdEstudio = CInt(Request.Item("idEstudio"))
            ' String.Format with no arguments returns the six-character prefix unchanged when it
            ' contains no braces; "0404060202" gives "040406".
            report.IdEtapa = String.Format(Left(Request.Item("id"), 6))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
            ' Landscape is reapplied on every load together with the parameters.
            report.PageSettings.Landscape = True
        End If

    End Sub
#End Region
#Region "FUNCIONES"

#End Region

End Class
