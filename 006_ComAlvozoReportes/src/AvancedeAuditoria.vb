' Builds an audit progress report for one company, study and stage on Telerik Reporting. When the
' report runs, the NeedDataSource handler reads the IdEstudio, IdEmpresa and IdEtapa parameters,
' queries the audit progress data, and binds its first table. Shared functions supply localized
' label text and header values: study name, company name and licensed company. The constructor
' clears DataSource so data arrives only through that event.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Partial Public Class AvancedeAuditoria
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()

        'Return the data at Runtime 
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Loads the study through the service locator and returns nombreEstudio from its first row; an
    ''' id with no study leaves TblEstudio empty, so indexing row 0 throws.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim GestorSoftware As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim DsEstudio As DsEstudio = GestorSoftware.CargarEstudio(idEstudio)
        Return DsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Repeats the same study load as obtenerNombreEstudio, so using both costs two CargarEstudio
    ''' calls; returns nombreEmpresa.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim GestorSoftware As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim DsEstudio As DsEstudio = GestorSoftware.CargarEstudio(idEstudio)
        Return DsEstudio.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These parameterless functions each return one string from the Idioma resources, so labels
    ''' follow the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Etapa() As String
        Return My.Resources.Idioma.etapa
    End Function

    Public Shared Function porcentajehorasestimadas() As String
        Return My.Resources.Idioma.porcentajehorasestimadas
    End Function

    Public Shared Function HorasEstimadas() As String
        Return My.Resources.Idioma.horasestimadas
    End Function

    Public Shared Function HorasReales() As String
        Return My.Resources.Idioma.horasreales
    End Function

    Public Shared Function porcentajehorasreales() As String
        Return My.Resources.Idioma.porcentajehorasreales
    End Function

    Public Shared Function porcentaje() As String
        Return My.Resources.Idioma.porcentajediferencia
    End Function

    Public Shared Function diferencia() As String
        Return My.Resources.Idioma.diferencia
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

#Region "Para etiquetas"
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

#End Region

    Private Sub ReporteAvancedeAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' Reading parameters and setting data on the processing instance affects only this
        ' rendering, not the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio = processingReport.Parameters("IdEstudio").ToString
        Dim IdEmpresa = processingReport.Parameters("IdEmpresa").ToString
        Dim idEtapa = processingReport.Parameters("IdEtapa").ToString

        Dim daoR As New audDaoAvanceAuditoria
        ' IdEmpresa and IdEstudio must hold integers or CInt throws; IdEtapa is passed on as a
        ' string.
        Dim dt As DataSet = daoR.ConsultarAvancedeAuditoria(CInt(IdEmpresa), CInt(idEstudio), idEtapa)
        Dim dt2 As DataTable = dt.Tables(0)
        ' Only the first result table is used; merging copies its columns and rows into a table
        ' named "Table", the name DataMember selects below.
        Dim dtResult As New DataTable("Table")

        dtResult.Merge(dt2)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtResult

    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Returns the license text, a space, and nombreEmpresa from the first row of
    ''' LicenciaAdquirida; an empty result makes Rows(0) throw.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
