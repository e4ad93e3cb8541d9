' Supplies the data and labels for a Telerik report that lists, for one company and one study, how
' controls apply per scenario. Setting IdEmpresa or IdEstudio stores the id and also copies it
' into the report parameter of the same name. When Telerik asks for data, NeedDataSource passes
' those stored ids to the data-access layer and binds the first returned table to the processing
' report. The shared functions return localized text from the Idioma resources, or look up
' company, study and license names through the service locators.
Imports Telerik.Reporting
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatos
Imports System.Data
Imports System.Data.SqlClient
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Globalization.CultureInfo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Autenticacion


Partial Public Class ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With DataSource left as Nothing, Telerik raises NeedDataSource during processing, which
        ' is where the data is actually loaded.
        Me.DataSource = Nothing
    End Sub

    'Empresa
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so a missing "IdEmpresa" entry in
            ' ReportParameters throws and leaves the old id in place.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Loads the company through the configuration service and returns nombreEmpresa from the first
    ''' row; an id with no row makes the TblEmpresa(0) access fail. With no declared return type,
    ''' the result is typed Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return empresa.TblEmpresa(0).nombreEmpresa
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

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    'Estudio
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Same pattern as IdEmpresa: the "IdEstudio" report parameter must exist, or the
            ' setter throws before storing the id.
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Returns nombreEstudio from the first row of the loaded study, failing when the id matches no
    ''' row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = servicio.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function


    Public Shared Function ReporteGuiaParaIdentificarAplicacionControlesPorEscenario() As String
        Return My.Resources.Idioma.ReporteGuiaParaIdentificarAplicacionControlesPorEscenario
    End Function

    Public Shared Function Tipo() As String
        Return My.Resources.Idioma.Tipo
    End Function

    Public Shared Function Clase() As String
        Return My.Resources.Idioma.Clase
    End Function

    Public Shared Function Aplica() As String
        Return My.Resources.Idioma.Aplica
    End Function

    Public Shared Function Si() As String
        Return My.Resources.Idioma.Si
    End Function

    Public Shared Function No() As String
        Return My.Resources.Idioma.No
    End Function

    Public Shared Function Frecuencia() As String
        Return My.Resources.Idioma.Frecuencia
    End Function

    ''' <summary>
    ''' Reads the stored properties, not the report parameters, so IdEmpresa and IdEstudio must be
    ''' set before the report is processed; otherwise both are 0.
    ''' </summary>
    Private Sub ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dao As IDaoEstudioAmenazaControl
        dao = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

        ' Data is bound to the processing instance Telerik passes as sender, so the report
        ' definition keeps DataSource as Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim dt As New DataTable("Table")
        ' Only the first table of the returned DataSet is used. Merge copies its rows and columns
        ' into a table named "Table", which is the name DataMember refers to.
        dt.Merge(dao.ReporteGuiaParaIdentificarAplicacionControlesPorEscenarios(Me.IdEmpresa, Me.IdEstudio).Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub
 
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function


    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function
    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function


    ''' <summary>
    ''' Same lookup as NombreEstudioActual: the study's name from the first row, or an error when no
    ''' row exists.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        ' The license owner comes from the data-access class created directly here, not from a
        ' service locator.
        Dim dst As DataSet = daoEmpresa.LicenciaAdquirida()

        ' Joins the localized license label, a space and nombreEmpresa from the first row of the
        ' first table. For example, the label followed by " " and the owner's name; an empty table
        ' makes Rows(0) throw.
        Return My.Resources.Idioma.Licencia + " " & dst.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
