' Defines a Telerik report whose three public properties push a study id, company id and stage id
' into named report parameters, so the report can filter on them. The constructor drops any data
' source set up by InitializeComponent, so data must be supplied after construction. Shared
' functions give the report's expressions localized caption text from the Idioma resources. Three
' other shared functions look up the study name, the company name and the licensed company name
' through the service locator or a data-access object.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class AvanceAuditoriaporEtapa
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Clearing the data source after InitializeComponent discards whatever the designer
        ' attached, so nothing loads until a caller assigns data.
        Me.DataSource = Nothing
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(value As Integer)
            ' Setting the property is the only route shown for writing the report parameter; the
            ' getter returns the cached field and never reads the parameter back.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(value As Integer)
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Unlike the two integer ids, the stage id is a string, so the IdEtapa parameter receives
    ''' text.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa As String
        Get
            Return Me._idEtapa
        End Get
        Set(value As String)
            Me.InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    ''' <summary>
    ''' Loads the full study dataset through the stage-one service and returns the name from the
    ''' first row of TblEstudio; an id that yields no rows makes the index fail.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim objeto As ISistemaGestionRiesgosEtapaUno
        Dim ds As DsEstudio
        objeto = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = objeto.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id: the company name comes from the same study row that
    ''' obtenerNombreEstudio reads.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim objeto As ISistemaGestionRiesgosEtapaUno
        Dim ds As DsEstudio
        objeto = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = objeto.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Each caption function returns one string that is read from the Idioma resources every time
    ''' it is called.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function
    Public Shared Function FechaConsumo() As String
        Return My.Resources.Idioma.fechaconsumo
    End Function
    Public Shared Function precioUnitario() As String
        Return My.Resources.Idioma.preciounidad
    End Function
    Public Shared Function cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function
    Public Shared Function CostoTotal() As String
        Return My.Resources.Idioma.CostoTotal
    End Function
    Public Shared Function TotalOtrosCostos() As String
        Return My.Resources.Idioma.CostoTotalOtrosRecursos
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteControldeTiempoporEtapa() As String
        Return My.Resources.Idioma.ReporteControldeTiempoporEtapa
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function


    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function


    ''' <summary>
    ''' Returns the localized Licencia label, a space, and then the nombreEmpresa column from the
    ''' first row of the first table returned by LicenciaAdquirida.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim objeto As IConfiguracionEmpresa
        objeto = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objdal As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        objdal = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = objdal.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
