Imports Com.Alvozo.Comunes
Imports Telerik.Reporting
Imports Telerik.ReportViewer.Common
Imports System
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.Reportes

Public Class ReqArchivoPermanente
    Inherits BasePage
#Region "Variables"
    Private idEmpresa As Integer
    Private db As Com.Alvozo.AccesoDatos.IDataBase
    Private daoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    Private Tipoestudio As Com.Alvozo.LogicaNegocio.DsEstudio
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Builds the master page's menu and breadcrumb only on the first request, but fills the report
    ''' parameters from the query string on every request, postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Reporte As Com.Alvozo.Reportes.ReqArchivoPermanente

        If Not IsPostBack Then

            'Variable que contendra los parametros a pasar al menu
            Dim parametros As String
            Dim ObjMaster As EncabezadoAudap

            'asignamos el master
            ObjMaster = DirectCast(Master, EncabezadoAudap)

            'Cargamos los parametros que debe de llevar el menu
            parametros = "?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id")

            'Cargamos el menu
            ObjMaster.CargarMenu(Left(Request("id"), 4), Constantes.AplicacionEB.AuditorOperativo, parametros, 0, CType(Request("idEmpresa"), Integer))

            'Cargamos la ruta de la pagina
            ObjMaster.RutaPagina(Request("id"), parametros)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CType(Request("IdEmpresa"), Integer)
            End If
        End If

        ' The viewer's report must be the Com.Alvozo.Reportes.ReqArchivoPermanente report type,
        ' otherwise DirectCast throws.
        Reporte = DirectCast(rvReqArchivoPermanente.Report, Com.Alvozo.Reportes.ReqArchivoPermanente)

        ' Without IdEmpresa in the query string, the report keeps whatever parameter values it
        ' already had.
        If Not IsNothing(Request("IdEmpresa")) Then

            db = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio _
            (Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase)
            ' The study is read only to learn its type, and the lookup uses idEstudio even when
            ' IdEstudio below is set to 0.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CType(Request("idEstudio"), Integer), db)


            'Cargamos los parametros del reporte
            Reporte.IdEmpresa = CType(Request("IdEmpresa"), Integer)
            ' The study id is passed only when a "modulo" value is present, so
            ' ?IdEmpresa=3&idEstudio=7 gives IdEstudio 0 but still takes the audit type from study
            ' 7.
            If Not IsNothing(Request("modulo")) Then
                Reporte.IdEstudio = CType(Request("idEstudio"), Integer)
            Else
                Reporte.IdEstudio = 0
            End If
            ' If no study row matches, the audit type falls back to 0.
            If Tipoestudio.TblEstudio.Rows.Count > 0 Then
                Reporte.IdTipoAuditoria = Tipoestudio.TblEstudio(0).idTipoEstudio
            Else
                Reporte.IdTipoAuditoria = 0
            End If


            idEmpresa = CType(Request("IdEmpresa"), Integer)
        End If
    End Sub
#End Region
End Class
