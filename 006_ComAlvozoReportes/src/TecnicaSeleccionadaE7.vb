Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Public Class TecnicaSeleccionadaE7

    Public Sub New()
        ' This call is required by the Telerik Reporting Designer.
        Me.InitializeComponent()
        ' Telerik raises NeedDataSource only while the report's DataSource is Nothing, so this
        ' keeps the handler below as the only source of rows.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' id de la empresa para el manejo de la informacion con respecto a cual empresa.
    ''' </summary>
    ''' <value>id de la empresa</value>
    ''' <returns>id de la empresa que se esta manejando</returns>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Writes the report parameter before the field, so the header expression reading
            ' Parameters.IdEmpresa and the query reading this property see the same id.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' inicializa la empresa
    ''' </summary>
    ''' <param name="IdEmpresa">id de la empresa</param>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The name must match the parameter added in InitializeComponent, because the lookup is by
        ' string.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Devuelve la razón social de la empresa indicada
    ''' </summary>
    ''' <param name="IdEmpresa">Identificador de la empresa</param>
    ''' <returns>Razón social de la empresa</returns>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' Called from the header expression with Cint(Parameters.IdEmpresa). Report expressions
        ' can only reach it because it is Public Shared.
        Dim oServicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa
        dsDatosEmpresa = oServicioEmpresa.CargarEmpresa(IdEmpresa)
        ' Reads only the first row, so an id with no matching company raises an error while the
        ' report renders.
        Return dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Pagina".
    ''' </summary>
    ''' <returns>cadena Pagina</returns>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Nombre empresa:"
    ''' </summary>
    ''' <returns>cadena Nombre empresa:</returns>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Estudio"
    ''' </summary>
    ''' <returns>cadena Estudio</returns>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Nombre del estudio de gestión de riesgos"
    ''' </summary>
    ''' <returns>cadena Nombre del estudio</returns>
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    ''' <summary>
    ''' id del estudio para el manejo de la informacion con respecto a cual estudio.
    ''' </summary>
    ''' <value>id de la estudio</value>
    ''' <returns>id de la estudio que se esta manejando</returns>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Writes the report parameter first so the header expression and the data query use
            ' the same study id.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' inicializa el estudio
    ''' </summary>
    ''' <param name="IdEstudio">id del estudio</param>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' id de la etapa para saber en que etapa estamos
    ''' </summary>
    ''' <value>id de la etapa</value>
    ''' <returns>id de la etapa que se esta manejando</returns>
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

    ''' <summary>
    ''' inicializa la etapa
    ''' </summary>
    ''' <param name="IdEtapa">id de la etapa</param>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Devuelve el nombre del estudio dado su identificador
    ''' </summary>
    ''' <param name="IdEstudio">Identificador del estudio</param>
    ''' <returns>Nombre del estudio</returns>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsDatosEstudio As DsEstudio
        Dim oServicioEstudio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        dsDatosEstudio = oServicioEstudio.CargarEstudio(IdEstudio)
        ' Reads only the first row, so an id with no matching study raises an error while the
        ' report renders.
        Return dsDatosEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Reporte de la técnica seleccionada"
    ''' </summary>
    ''' <returns>cadena del título Reporte de la técnica seleccionada</returns>
    Public Shared Function ReporteTecnicaSeleccionada() As String
        Return My.Resources.Idioma.TecnicasSeleccionadasPS
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Id"
    ''' </summary>
    ''' <returns>cadena Id</returns>
    Public Shared Function IdTecnica() As String
        Return My.Resources.Idioma.Id
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Técnica de auditoría:"
    ''' </summary>
    ''' <returns>Cadena que representa "Técnica de auditoría:"</returns>
    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Descripción:"
    ''' </summary>
    ''' <returns>Cadena que representa "Descripción:"</returns>
    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    ''' <summary>
    ''' carga de los datos para el reporte
    ''' </summary>
    ''' <param name="sender">carga de info</param>
    ''' <param name="e">argumentos del sistema</param>
    Private Sub TecnicaSeleccionadaE7_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource

        Dim daoTecnica As New DaoTecnicaAuditoria
        ' Filters by the IdEmpresa and IdEstudio properties, not by the report parameters, so both
        ' properties must be set before processing. Left unset, they are 0.
        Dim dsTecnica As DataSet = daoTecnica.ConsultarTecnicaSeleccionada(Me.IdEmpresa, Me.IdEstudio, "S", "040407", "")

        ' The data source is set on the processing instance passed as sender, the copy actually
        ' being rendered, not on this definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dtTecnica = New DataTable("Table")
        ' Copies the first result table into one named "Table" so it matches the DataMember set
        ' next. An empty result gives a report with header and footer but no detail rows.
        dtTecnica.Merge(dsTecnica.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtTecnica

    End Sub

    ''' <summary>
    ''' devuelve la cadena de "Módulo:"
    ''' </summary>
    ''' <returns>cadena Módulo:</returns>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Casos de estudio"
    ''' </summary>
    ''' <returns>cadena Casos de estudio</returns>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Auditoria del sistema"
    ''' </summary>
    ''' <returns>cadena Auditoria del sistema</returns>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' devuelve la cadena de "Fecha del reporte"
    ''' </summary>
    ''' <returns>cadena Fecha del reporte</returns>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Muestra la licencia adquirida
    ''' </summary>
    ''' <returns>licencia adquirida</returns>
    Public Shared Function Licencia() As String
        Dim oServicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim oDaoEmpresa As New DaoEmpresa
        Dim dsLicencia As DataSet = oDaoEmpresa.LicenciaAdquirida()
        ' The footer text is the Licencia resource, a space, then nombreEmpresa from the first row
        ' of the licence query. No row there stops rendering with an error.
        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
