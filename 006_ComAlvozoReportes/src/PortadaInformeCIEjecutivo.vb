' Supplies the data shown on a Telerik executive-report cover page. The shared functions return
' localized captions and cover values, and the report can call them from its item expressions.
' obtenerFechaOrigen, obtenerCiudadOrigen and obtenerGrupoAuditor each run the same
' delivery-letter query with fixed "CI" arguments and read the first row, so each call queries
' again. NeedDataSource runs when the report is processed; it reads the parameters and shows or
' hides the company logo.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatos

Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports System.ComponentModel
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


Partial Public Class PortadaInformeCIEjecutivo
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Shared Function TituloAuditoria() As String
        Return My.Resources.Idioma.AuditoriaBR
    End Function

    Public Shared Function InformeejecutivoTitCI() As String
        Return My.Resources.Idioma.SubtitInformeEjecutivoCI
    End Function
    Public Shared Function InformeFinalPortada() As String
        Return My.Resources.Idioma.Resumenejecutivo
    End Function
    Public Shared Function Elaboro() As String
        Return My.Resources.Idioma.elaboradopor
    End Function

    ''' <summary>
    ''' Loads the study through the service locator and returns the first row's nombreEstudio, so
    ''' the study table must hold at least one row or Item(0) throws.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer) As Object

        Dim Estudio As DsEstudio
        Dim gestion As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        'Se crea objeto estudio
        Estudio = gestion.CargarEstudio(idEstudio)

        Return Estudio.TblEstudio.Item(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Passes Etapa, Empresa and Estudio with zeros, "CI" and an empty string, then returns the
    ''' first row's FechaOrigen as a raw object, or an empty string when no row comes back.
    ''' </summary>
    Public Shared Function obtenerFechaOrigen(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String) As Object
        Dim objauditoria As New audDaoCartaAuditoria
        Dim ds As DataSet
        ds = objauditoria.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")
        Dim Fecha As Object = ""
        If ds.Tables(0).Rows.Count > 0 Then
            Fecha = ds.Tables(0).Rows(0).Item("FechaOrigen")
        Else
            Fecha = ""
        End If
        Return Fecha
    End Function
    ''' <summary>
    ''' Uses the same query as obtenerFechaOrigen but reads CiudadOrigen into a String, giving an
    ''' empty string when the result has no rows.
    ''' </summary>
    Public Shared Function obtenerCiudadOrigen(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String) As Object
        Dim objauditoria As New audDaoCartaAuditoria
        Dim ds As DataSet
        ds = objauditoria.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")

        Dim ciudad As String = ""
        If ds.Tables(0).Rows.Count > 0 Then
            ciudad = ds.Tables(0).Rows(0).Item("CiudadOrigen")
        Else
            ciudad = ""
        End If

        Return ciudad
    End Function

    Public Shared Function obtenerGrupoAuditor(ByVal Estudio As Integer, ByVal Empresa As Integer, ByVal Etapa As String) As Object
        Dim objauditoria As New audDaoCartaAuditoria
        Dim ds As DataSet
        ds = objauditoria.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "CI", "")
        Dim grupo As String = ""
        If ds.Tables(0).Rows.Count > 0 Then
            ' Prefixes the group with the localized caption from Elaboro and a colon, so the cover
            ' prints one labelled line rather than a bare value.
            grupo = Elaboro() + ": " + ds.Tables(0).Rows(0).Item("GrupoAuditor")
        Else
            grupo = ""
        End If
        Return grupo
    End Function

    Protected Sub PortadaInformeCIEjecutivo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' Parameters are read from the processing instance passed as sender, so they hold the
        ' values supplied for this run. IdEmpresa must be numeric for the CInt calls below.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim strEmpresa, strEstudio, strIdEtapa As String

        strEstudio = processingReport.Parameters("IdEstudio").ToString
        strEmpresa = processingReport.Parameters("IdEmpresa").ToString
        strIdEtapa = processingReport.Parameters("IdEtapa").ToString

        Dim rutaLogo As String = Logo(CInt(strEmpresa))
        If rutaLogo <> "" Then
            ' Logo is called a second time here, so the company is loaded again instead of reusing
            ' rutaLogo.
            LogoEmpresa.Value = Logo(CInt(strEmpresa))
            LogoEmpresa.Visible = True
        Else
            LogoEmpresa.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the logo value from the company's first row, or an empty string when that column is
    ''' null; NeedDataSource hides LogoEmpresa on an empty result.
    ''' </summary>
    Public Shared Function Logo(ByVal IdEmpresa As Integer) As String
        Dim Empresa As DsEmpresa
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        'Se obtiene la configuracion de la empresa
        Dim logo_empresa As String = ""
        Empresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        If (Not Empresa.TblEmpresa(0).IslogoNull()) Then
            logo_empresa = Empresa.TblEmpresa(0).logo
        End If

        Return logo_empresa
    End Function
End Class
