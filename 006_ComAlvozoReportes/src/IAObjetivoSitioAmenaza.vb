' Defines a Telerik report that lists the threats of one audit site, driven by company, study,
' stage and site report parameters. Each Id property writes its value into the matching report
' parameter and then stores it in its field. When the report processes, NeedDataSource reads those
' parameters back from the processing report, queries threats by site and binds the rows as a
' table named "Table". Shared functions return localized captions from the Idioma resources, or
' look up company, study, objective and license texts through services and data-access objects.
Imports Telerik.Reporting.Processing
Imports System.ComponentModel
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.LocalizadorServicios
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete


Partial Public Class IAObjetivoSitioAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields for the Id properties, which set each one only after copying the same value
    ''' into the report parameter of the same name.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idEtapa As String
    Private _idSitio As Integer
    Private _idNivel As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa

        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field, so the value bound at render time
            ' follows every assignment to the property.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set

    End Property

    Public Property IdEstudio() As Integer

        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property


    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property


    Public Property IdSitio() As Integer
        Get
            Return _idSitio
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitio = value
        End Set
    End Property


    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property

    ''' <summary>
    ''' Each Inicializar method addresses a report parameter by its string name, so that name must
    ''' exist in the report's parameter collection.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Protected Sub InicializarSitio(ByVal sitio As Integer)
        ReportParameters("IdSitio").Value = sitio
    End Sub

    Protected Sub InicializarNivel(ByVal IdNivel As String)
        ReportParameters("IdNivel").Value = IdNivel
    End Sub


    'Funciones die traducion
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        ' Resolves the company configuration service through the service locator and returns the
        ' name from the first row of the loaded company table, so CargarEmpresa must return at
        ' least one row for the id.
        Dim servicioEmpresa As IConfiguracionEmpresa
        servicioEmpresa = ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa As DsEmpresa
        datosEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        Return datosEmpresa.TblEmpresa(0).nombreEmpresa

    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function


    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function


    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Works like NombreEstudioActual's company counterpart: the stage-one service loads the study
    ''' and the first row's nombreEstudio is returned.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicioEnvio As ISistemaGestionRiesgosEtapaUno
        servicioEnvio = ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio
        datosEstudio = servicioEnvio.CargarEstudio(IdEstudio)
        Return datosEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Objetivo(ByVal IdEtapa As String) As String
        ' Only the exact stage code "040406" selects the compliance-test objective; any other
        ' string, including Nothing, selects the substantive-test objective.
        If IdEtapa = "040406" Then
            Return My.Resources.Idioma.ObjetivoPruebaCumplimiento
        Else
            Return My.Resources.Idioma.ObjetivoPruebaSustantiva
        End If
    End Function


    '' Metodo para obtener el texto del objetivo
    Public Shared Function TextoObjetivo(ByVal Etapa As String, ByVal Empresa As Integer, ByVal Estudio As Integer, ByVal Sitio As Integer) As String
        ' Asks the delivery-letter data for the stage, company, study and site, with fixed extra
        ' arguments 0, "SA" and an empty string, and reads only the first row of the first table.
        Dim daoCarta As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dsDatos As DataSet = daoCarta.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, Sitio, 0, "SA", "")
        Dim texto_objetivo As String = ""
        If dsDatos.Tables(0).Rows.Count > 0 Then
            ' The resource fallback is used both when the query returns no rows and when the first
            ' row's objetivoEvaluacionCI is DBNull.
            If Not IsDBNull(dsDatos.Tables(0).Rows(0)("objetivoEvaluacionCI")) Then
                ' The column value is an Object and is assigned to a String by implicit
                ' conversion.
                texto_objetivo = dsDatos.Tables(0).Rows(0)("objetivoEvaluacionCI")
            Else
                texto_objetivo = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
            End If
        Else
            texto_objetivo = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
        End If
        Return texto_objetivo
    End Function

    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function


    Public Shared Function AmenazaObjeto() As String
        Return My.Resources.Idioma.AmenazaObjeto
    End Function

    ''' <summary>
    ''' (Re-)fills the report data according to the current report parameters.
    ''' For example, you can call this method in your code behind the ReportViewer
    ''' (or the relevant container) ReportRefresh event.
    ''' Another option (used here) is to subscribe to the NeedDataSource event.
    ''' </summary>
    Protected Sub ObjetivoInformeAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, whose parameter values are the ones resolved for
        ' this run, rather than the values held in the private fields.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim estudio = processingReport.Parameters("IdEstudio").ToString
        Dim empresa = processingReport.Parameters("IdEmpresa").ToString
        Dim etapa = processingReport.Parameters("IdEtapa").ToString
        Dim sitio = processingReport.Parameters("IdSitio").ToString
        ' Each parameter is converted with ToString before the query, so company, study and site
        ' reach AmenazaPorSitio as strings.
        Dim daoAmenaza As New audDaoInformeAuditoria
        Dim dsConsulta As DataSet = daoAmenaza.AmenazaPorSitio(empresa, estudio, sitio)
        ' Merge copies the first result table into a new DataTable named "Table", which is the
        ' same name given to DataMember below.
        Dim dsAmenaza As New DataTable("Table")
        dsAmenaza.Merge(dsConsulta.Tables(0))
        processingReport.DataMember = ("Table")
        processingReport.DataSource = dsAmenaza
    End Sub


    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function


    ''' <summary>
    ''' Reads the acquired-license record through DaoEmpresa and builds the caption from its first
    ''' row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioEmpresa As IConfiguracionEmpresa
        servicioEmpresa = ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim datosEmpresa As DataSet = daoEmpresa.LicenciaAdquirida
        ' The Licencia caption and the company name are joined with one space, so a caption "L"
        ' and the name "N" give "L N".
        Return My.Resources.Idioma.Licencia & " " & datosEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
