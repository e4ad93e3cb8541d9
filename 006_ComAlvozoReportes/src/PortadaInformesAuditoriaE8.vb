Imports Com.Alvozo.Reportes.My.Resources
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Portada de los informes de seguimiento (etapa 8). El nivel del informe dice qué se sigue:
''' P5 el control interno, P6 las pruebas de cumplimiento y P7 las sustantivas.
''' </summary>
Partial Public Class PortadaInformesAuditoriaE8
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads the company through the service locator and returns the name in the first TblEmpresa
    ''' row. A company id with no rows raises an exception at TblEmpresa(0).
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim config As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = config.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Returns the name in the first TblEstudio row of the study loaded by the stage-one risk
    ''' management service. An empty result raises an exception at TblEstudio(0).
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        Dim empresa As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = empresa.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Picks the localized follow-up title from the level code. Any code other than P5, P6 or P7
    ''' returns the initial value of titulo.
    ''' </summary>
    Public Shared Function InformeSeguimiento(ByVal IdNivel As String) As String
        Dim titulo As String = ""
        Select Case IdNivel
            Case "P5"
                titulo = Idioma.InformeCIE8
            Case "P6"
                titulo = Idioma.InformePCE8
            Case "P7"
                titulo = Idioma.InformePSE8
        End Select
        Return titulo
    End Function

End Class
