Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.Core
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Public Class CostosPersonal
    Inherits BasePage

    ''' <summary>
    ''' Company id from the query string; 0 when IdEmpresa is absent.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Database service used for the study lookup, filled only when IdEmpresa is present.
    ''' </summary>
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio
    ''' <summary>
    ''' Study data set. Its first row supplies the audit type for the report.
    ''' </summary>
    Dim Tipoestudio As DsEstudio

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim _Master As EncabezadoAudap = Me.Master
            Dim URL As String = ("?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            _Master.CargarMenu("0404", 8, URL, Request("idEstudio"), Request("IdEmpresa"))
            ' The breadcrumb uses a fixed route code rather than the id parameter.
            _Master.RutaPagina("0404010202", URL)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' Runs on every request, so the parameters and lookup repeat on postbacks.
        Dim reporteCostosPersonal As Com.Alvozo.Reportes.CostosPersonal = DirectCast(rvCostosPersonal.Report, Com.Alvozo.Reportes.CostosPersonal)

        If Not IsNothing(Request("IdEmpresa")) Then
            ' Gets the database from the locator and loads the study by idEstudio, so the report
            ' can be filtered by study type.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
            reporteCostosPersonal.IdEmpresa = Request("IdEmpresa")
            reporteCostosPersonal.IdEstudio = Request("idEstudio")
            ' Needs at least one study row; the type is read from row 0.
            reporteCostosPersonal.IdTipoAuditoria = Tipoestudio.TblEstudio(0).idTipoEstudio
            idEmpresa = Request("IdEmpresa")
        End If

    End Sub

End Class
