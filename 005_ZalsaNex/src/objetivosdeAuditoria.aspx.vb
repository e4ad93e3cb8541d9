' Shows the audit-objectives report in one of two contexts. The request's modulo value decides
' which menu and page path are built. Every request with IdEmpresa gives the report the company,
' the study (or 0 when none is given) and the audit type read straight from the request. No study
' lookup or no-data check is made.
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Public Class objetivosdeAuditoria
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' With modulo the page builds the study-level menu; without it, the company-level
            ' menu, whose path has no idEstudio and whose study argument is 0.
            If Not IsNothing(Request("modulo")) Then
                Dim ruta As String = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                     "&" & "idEstudio=" & Request("idEstudio") & _
                                     "&" & "idUsuario=" & Request("idUsuario")
                menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
                menuMaster.RutaPagina("0404010101", ruta)
            Else
                ' For IdEmpresa=5 and idUsuario=3 this yields "?idEmpresa=5&idUsuario=3".
                Dim ruta As String = "?" & "idEmpresa=" & Request("idEmpresa") & _
                                     "&" & "idUsuario=" & Request("idUsuario")
                menuMaster.CargarMenu("0403", 8, ruta, 0, CInt(Request("idEmpresa")))
                menuMaster.RutaPagina("0403030202", ruta)
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If

        Dim rpt As Com.Alvozo.Reportes.objetivosdeAuditoria = rvobjetivosdeAuditoria.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            ' The company-level context may carry no study, so an empty or missing idEstudio
            ' becomes 0 instead of going to CInt.
            If String.IsNullOrEmpty(Request("idEstudio")) Then
                rpt.IdEstudio = 0
            Else
                rpt.IdEstudio = CInt(Request("idEstudio"))
            End If

            ' The type is taken from the request itself, not from a study lookup as on the other
            ' report pages.
            rpt.IdTipoAuditoria = CInt(Request("idTipoAuditoria"))

            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub

End Class
