' Builds a Telerik report that compares residual risk before and after compliance tests,
' consolidated by area, for one study, company and stage. Callers set IdEmpresa, IdSitio, IdEtapa
' and IdEstudio before the report is processed, because the NeedDataSource handler reads those
' fields. Each setter writes the matching report parameter and then stores the field. When data is
' needed, the handler runs the comparison query, copies its first table into a DataTable named
' "Table" and binds it to the processing instance. Shared functions supply text: localized
' captions from the Idioma resources, and names or risk descriptions loaded through data-access
' objects.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting.Drawing

Partial Public Class ReporteResultadosComparativoRRConsolidadoporArea
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below supply the data on every run.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated before the field, so if that step throws, the field keeps
            ' its previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Reads the company through the service locator and returns nombreEmpresa from the first row;
    ''' an empty result makes Item(0) throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim daoEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa

        daoEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), _
               Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = daoEmpresa.CargarEmpresa(IdEmpresa)

        Return dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These caption functions return resource strings, so their text follows the culture of the
    ''' Idioma resources.
    ''' </summary>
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

    Private _IdSitio As String
    ''' <summary>
    ''' Only forwarded to the IdSitio report parameter; the data query in NeedDataSource does not
    ''' read it.
    ''' </summary>
    Public Property IdSitio() As String
        Get
            Return _IdSitio
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _IdSitio = value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property


    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Returns nombreEstudio from the first row of the loaded study; a study id with no rows makes
    ''' Item(0) throw.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sgr As ISistemaGestionRiesgosEtapaUno

        sgr = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), _
        ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio = sgr.CargarEstudio(IdEstudio)

        Return dsEstudio.TblEstudio.Item(0).nombreEstudio
    End Function
    Public Shared Function ReporteResultadosComparativoporArea() As String
        Return My.Resources.Idioma.ComparacionRiesgosPruebas
    End Function
    Public Shared Function PruebasCumplimiento() As String
        Return My.Resources.Idioma.PruebasCumplimiento
    End Function
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function



    Shared Function RIAntesControles() As String
        Return My.Resources.Idioma.RIantesControles
    End Function
    Shared Function RRdespuescontroles() As String
        Return My.Resources.Idioma.RRdespuescontroles
    End Function
    ''' <summary>
    ''' Returns the CumplimientoPorcent resource, not a resource named after this function.
    ''' </summary>
    Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.CumplimientoPorcent
    End Function
    Shared Function RRSegunPruebas() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function
    ''' <summary>
    ''' Maps an average inherent-risk value for one company to its description text, taken from the
    ''' first row's descripcionRiesgoInherente column.
    ''' </summary>
    Public Shared Function PromedioRIE3(ByVal promedio As Integer, ByVal idEmpresa As Integer) As String
        Dim daoAmenaza As New DaoEstudioAmenaza
        Dim tabla As DataSet

        tabla = daoAmenaza.ConsultarColoryTextoRiesgoInherente(promedio, idEmpresa)

        Return CType(tabla.Tables(0).Rows(0).Item("descripcionRiesgoInherente"), String)
    End Function
    Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    ''' <summary>
    ''' Combines the inherent-risk average and the existing-protection average into a residual-risk
    ''' value and returns the first row's RiesgoResidual column, converted implicitly to String.
    ''' </summary>
    Public Shared Function PromedioRRE5(ByVal promedioRI As Integer, ByVal promedioPE As Integer) As String
        Dim daoConsolidado As New audDaoConsolidadoProteccionExistente

        Dim dsValoresYColoresRiesgoResidual As DataSet = daoConsolidado.valoresYColoresRiesgoResidual(promedioRI, promedioPE)
        Return dsValoresYColoresRiesgoResidual.Tables(0).Rows(0).Item("RiesgoResidual")
    End Function
    ''' <summary>
    ''' Looks up the text for a residual-risk id and returns the first row's textoRR column.
    ''' </summary>
    Public Shared Function PromedioRRE6(ByVal promedio As Integer) As String
        Dim daoAmenaza As New DaoEstudioAmenaza
        Dim tabla As DataSet

        tabla = daoAmenaza.ConsultarColorYTextoCumplimientoControlesporIdRiesgoResidual(promedio)

        Return CType(tabla.Tables(0).Rows(0).Item("textoRR"), String)
    End Function
    Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function


    ''' <summary>
    ''' Returns the PorcentajeConfiabilidad caption.
    ''' </summary>
    Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeConfiabilidad
    End Function
    Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function


    ''' <summary>
    ''' Runs when Telerik processes the report. The bound data is set on the processing instance
    ''' passed as sender, so the report definition keeps a Nothing DataSource.
    ''' </summary>
    Private Sub ReporteResultadosComparativoRRConsolidadoporArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoamenazas As New audDaoComparativoPruebasCumplimiento

        ' The second argument is passed as the literal 0, while study, company and stage come from
        ' the fields set earlier.
        Dim dsamenazas As DataSet = daoamenazas.ComparacionRiesgoResidualAntesyDespuesPruebas(Me.IdEstudio, 0, Me.IdEmpresa, Me.IdEtapa)

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim Tablaamenazas As New DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a new table whose name
        ' matches the DataMember set below.
        Tablaamenazas.Merge(dsamenazas.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = Tablaamenazas
    End Sub
    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the license caption as the Licencia resource, a space, and nombreEmpresa from the
    ''' first row returned by LicenciaAdquirida.
    ''' </summary>
    Shared Function Licencia() As String
        Dim daoEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa

        daoEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), _
               Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim dseconfiguracionEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsr2 As DataSet = dseconfiguracionEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & dsr2.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function


End Class
