Imports Com.Alvozo.Comunes
Imports Telerik.Reporting
Imports Telerik.ReportViewer.Common
Imports System
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.Reportes

Public Class ReferenciasReqArchivoPermanente
    Inherits BasePage
#Region "Variables"
    Private idEmpresa As Integer
    Private db As Com.Alvozo.AccesoDatos.IDataBase
    Private daoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
    Private Tipoestudio As Com.Alvozo.LogicaNegocio.DsEstudio
#End Region

#Region "Métodos"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Reporte As Com.Alvozo.Reportes.ReferenciasReqArchivoPermanente

        If Not IsPostBack Then

            'Variable que contendra los parametros a pasar al menu
            Dim parametros As String
            Dim ObjMaster As EncabezadoAudap

            'asignamos el master
            ObjMaster = DirectCast(Master, EncabezadoAudap)

            'Cargamos los parametros que debe de llevar el menu
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            'Cargamos el menu
            ObjMaster.CargarMenu("0404", Constantes.AplicacionEB.AuditorOperativo, parametros, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))

            'Cargamos la ruta de la pagina
            ObjMaster.RutaPagina("0404020102", parametros)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CType(Request("IdEmpresa"), Integer)
            End If
        End If

        Reporte = DirectCast(rvReferenciasReqArchivoPermanenter.Report, Com.Alvozo.Reportes.ReferenciasReqArchivoPermanente)

        If Not IsNothing(Request("IdEmpresa")) Then

            db = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio _
            (Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CType(Request("idEstudio"), Integer), db)


            'Cargamos los parametros del reporte
            Reporte.IdEmpresa = CType(Request("IdEmpresa"), Integer)
            Reporte.IdEstudio = CType(Request("idEstudio"), Integer)
            If Tipoestudio.TblEstudio.Count > 0 Then
                Reporte.IdTipoAuditoria = Tipoestudio.TblEstudio(0).idTipoEstudio
            End If

            idEmpresa = CType(Request("IdEmpresa"), Integer)

            ExisteInfo(Reporte.IdTipoAuditoria, CType(Request("idEstudio"), Integer))
        End If
    End Sub

    Protected Sub ExisteInfo(ByVal IdTipoAuditoria As Integer, ByVal IdEstudio As Integer)
        'Declaramos variables
        Dim Reporte As Com.Alvozo.Reportes.ReferenciasReqArchivoPermanente
        Dim existeinformacion As Boolean

        'Asignamos el reporte a la variable
        Reporte = DirectCast(rvReferenciasReqArchivoPermanenter.Report, Com.Alvozo.Reportes.ReferenciasReqArchivoPermanente)
        'llamammos la funcion que verifica si existe informacion
        existeinformacion = Com.Alvozo.Reportes.ReferenciasReqArchivoPermanente.ExisteInfo(IdTipoAuditoria, IdEstudio)

        'si la funcion regresa false entonces no hay informacion
        If existeinformacion = False Then
            'ocultamos el Reporte mostrando el label
            lblNoInfo.Visible = True
            rvReferenciasReqArchivoPermanenter.Visible = False
        End If

    End Sub
#End Region

End Class
