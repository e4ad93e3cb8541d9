' Builds a Telerik report listing, for one risk study, the controls identified against each
' threat. Setting IdEmpresa or IdEstudio first copies the value into the report parameter of the
' same name and then stores it in the backing field. When the report is rendered, the
' NeedDataSource handler loads rows for the stored IdEstudio and binds them to the processing
' report. The shared functions need no instance: they return captions from the Idioma resources,
' or look up company, study and license names through the service locators.
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Partial Public Class ReporteIdentificacionControlesPorAmenaza

    Private _idEmpresa As Integer

    Public Sub New()
        InitializeComponent()
        ' With no DataSource assigned, Telerik raises NeedDataSource at render time, and the
        ' handler below supplies the rows then.
        Me.DataSource = Nothing
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is written before the field, so a missing "IdEmpresa" parameter raises
            ' an exception and the field keeps its previous value.
            Call InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Only the first row of TblEmpresa is read, so an unknown company id that yields no rows fails
    ''' with an index exception.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim srvConfiEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa As DsEmpresa = srvConfiEmpresa.CargarEmpresa(IdEmpresa)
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
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            ' Same order as IdEmpresa: a missing "IdEstudio" parameter raises an exception before
            ' the field is updated.
            Call InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Uses the first row of TblEstudio, and an empty result raises an index exception.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim srvSistemaGestionRiesgos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio = srvSistemaGestionRiesgos.CargarEstudio(IdEstudio)
        Return datosEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteIdentificacionControlesPorAmenaza() As String
        Return My.Resources.Idioma.ReporteIdentificacionControlesPorAmenaza
    End Function
    Public Shared Function Tipo() As String
        Return My.Resources.Idioma.Tipo
    End Function
    Public Shared Function Clase() As String
        Return My.Resources.Idioma.Clase
    End Function
    Public Shared Function SeUtiliza() As String
        Return My.Resources.Idioma.SeUtiliza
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

    Private Sub ReporteIdentificacionControlesPorAmenaza_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        'Se obtiene el reporte
        Dim srvDaoReporte As AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        ' The sender is the processing instance being rendered, not Me, so the binding made below
        ' applies to this render only.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim db As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        ' Merge copies the schema and rows of the first returned table into a new table whose name
        ' matches the DataMember set next.
        Dim table As New DataTable("Table")
        ' The query reads the IdEstudio property, meaning the field value, not the report
        ' parameter, so IdEstudio must be set on this instance before rendering.
        table.Merge(srvDaoReporte.ReporteIdentificacionControlesPorAmenaza(IdEstudio).Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table
    End Sub

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function
    Public Shared Function CalificacionRI() As String
        Return My.Resources.Idioma.CalificacionRiesgoInherente
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Performs the same lookup as NombreEstudioActual and reads the first row of TblEstudio.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal codigoEstudio As Integer)
        Dim srvSistemaGestionRiesgos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio = srvSistemaGestionRiesgos.CargarEstudio(codigoEstudio)
        Return datosEstudio.TblEstudio(0).nombreEstudio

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
        Dim srvConfiEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim srvDaoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ds As DataSet = srvDaoEmpresa.LicenciaAdquirida()
        ' Joins the Licencia caption, a space and the nombreEmpresa column of the first license
        ' row; with a caption "Licencia" and a name "X", the result is "Licencia X". An empty
        ' license table raises an index exception.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
