' Builds the cover page of a detailed CI report from localized title strings, the study name,
' origin details and the company logo. The study name comes from the stage-one risk service.
' Origin date, origin city and auditor group each rerun the same data-access query independently
' and read its first row. When the report requests data, the handler shows or hides the logo based
' on the stored path.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Partial Public Class PortadaInformeCIDetallado
    Inherits Telerik.Reporting.Report

    Public Shared Function TituloAuditoria() As String
        Return My.Resources.Idioma.AuditoriaBR
    End Function

    Public Shared Function InformeDetalladoTitCI() As String
        Return My.Resources.Idioma.InformeDetalladoTitCI
    End Function

    Public Shared Function InformeFinalPortada() As String
        Return My.Resources.Idioma.InformeFinalPortada
    End Function

    Public Shared Function Elaboro() As String
        Return My.Resources.Idioma.elaboradopor
    End Function

    ''' <summary>
    ''' Returns the name from the first row of the study table loaded by the located service.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim ds As DsEstudio
        Dim serv As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        serv = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = serv.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function obtenerFechaOrigen(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String)
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dsDatosGeneral As DataSet
        ' The last four arguments are fixed at 0, 0, "CI" and an empty string, identical in all
        ' three origin functions.
        dsDatosGeneral = dao.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")
        ' Typed Object so the column value is returned unchanged; with no rows an empty string is
        ' returned instead.
        Dim fecha As Object = ""
        If dsDatosGeneral.Tables(0).Rows.Count > 0 Then
            fecha = dsDatosGeneral.Tables(0).Rows(0)("FechaOrigen")
        Else
            fecha = ""
        End If
        Return fecha
    End Function

    Public Shared Function obtenerCiudadOrigen(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String)
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dsDatosGeneral As DataSet
        dsDatosGeneral = dao.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")
        Dim ciudad As String = ""
        If dsDatosGeneral.Tables(0).Rows.Count > 0 Then
            ciudad = dsDatosGeneral.Tables(0).Rows(0)("CiudadOrigen")
        Else
            ciudad = ""
        End If
        Return ciudad
    End Function

    Public Shared Function obtenerGrupoAuditor(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String)
        Dim dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dsDatosGeneral As DataSet
        dsDatosGeneral = dao.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")
        Dim auditor As String = ""
        If dsDatosGeneral.Tables(0).Rows.Count > 0 Then
            ' Yields the Elaboro label, a colon and a space, then the group name; no rows yields
            ' an empty string without the label.
            auditor = Elaboro() + ": " + dsDatosGeneral.Tables(0).Rows(0)("GrupoAuditor")
        Else
            auditor = ""
        End If
        Return auditor
    End Function


    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#Region "Datos dinamicos decendentes"
    Protected Sub PortadaInformeCIDetallado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' Only IdEmpresa is used afterwards, and CInt requires it to convert to Integer.
        Dim strEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim strEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim strEtapa As String = processingReport.Parameters("IdEtapa").ToString()


        Dim imagen As String = Logo(CInt(strEmpresa))
        ' An empty path means no logo is stored, so the picture is hidden.
        If imagen <> "" Then
            Me.LogoEmpresa.Value = Logo(CInt(strEmpresa))
            LogoEmpresa.Visible = True
        Else
            LogoEmpresa.Visible = False
        End If

    End Sub
    Public Shared Function Logo(ByVal IdEmpresa As Integer) As String
        Dim configEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim rutaLogo As String = ""

        Dim dsEmpresaLogo As DsEmpresa = configEmpresa.CargarEmpresa(IdEmpresa)

        ' Checking for null first avoids reading a null logo column and keeps the empty-string
        ' default.
        If dsEmpresaLogo.TblEmpresa(0).IslogoNull() = False Then
            rutaLogo = dsEmpresaLogo.TblEmpresa(0).logo
        End If

        Return rutaLogo
    End Function
#End Region
End Class
