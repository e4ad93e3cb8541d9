' Builds a Telerik report that lists, for e-mail sending, the people responsible for following up
' recommendations, filtered by follow-up type, responsibility type, send date, stage, report level
' and company. Each property setter writes its value into the matching report parameter and then
' into a backing field. When the report is processed, NeedDataSource queries the mail-sending data
' access object with those fields and binds the first result table. The properties must therefore
' be set before rendering. ExisteInfo runs the same query so a caller can learn beforehand whether
' any rows would come back, and the remaining shared functions return localized captions or names
' looked up by id.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes.My.Resources
Partial Public Class ResponsableSeguimientoporRecomendacionparaEnvioCorreo
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With DataSource left as Nothing, Telerik raises NeedDataSource during processing, which
        ' is where the data is actually loaded.
        Me.DataSource = Nothing
    End Sub


#Region " Parámetros "

    ''' <summary>
    ''' Backing field; the report parameter is written first, so the parameter and the field receive
    ''' the same value on each set.
    ''' </summary>
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated before the field, so it reflects the new value even if
            ' later code reads only the parameter.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Dim _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub
    ''' <summary>
    ''' Maps a follow-up code to its localized stage name: "CI" gives ControlInterno, "PC" gives
    ''' PruebasCumplimiento and "PS" gives PruebasSustantivas. Any other code, including an empty
    ''' one, returns an empty string.
    ''' </summary>
    Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim Etapa = ""
        If TipoSeguimiento = "CI" Then
            Etapa = Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            Etapa = Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            Etapa = Idioma.PruebasSustantivas
        End If
        Return Etapa
    End Function


    Dim _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub


    Dim _idEtapa As String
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

    Dim _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _nivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivel(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub


    Dim _fechaEnvio As DateTime
    Public Property FechaEnvio() As DateTime
        Get
            Return _fechaEnvio
        End Get
        Set(ByVal value As DateTime)
            InicializarFechaEnvio(value)
            _fechaEnvio = value
        End Set
    End Property
    Protected Sub InicializarFechaEnvio(fechaEnvio As DateTime)
        Me.ReportParameters("FechaEnvio").Value = fechaEnvio
    End Sub
#End Region

    ''' <summary>
    ''' Loads the study and returns the name from its first row. The function has no declared type,
    ''' so the caller receives an Object. If the study table comes back empty, indexing row 0
    ''' throws.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(idEstudio As Integer)
        Dim daoSGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = daoSGR.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Reads the same study row as obtenerNombreEstudio but returns the company name stored on it,
    ''' keyed by study id rather than company id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(idEstudio As Integer)
        Dim daoSGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = daoSGR.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Looks the company up by its own id through the configuration service and returns the name
    ''' from the first row. An unknown id that yields no rows raises an index error.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim DaoEm As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DS As DsEmpresa = DaoEm.CargarEmpresa(IdEmpresa)
        Return DS.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Each caption function from here on returns a single entry from the Idioma resources, so the
    ''' text follows the resource culture in effect when the report runs.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return Idioma.Id
    End Function


    Public Shared Function descripcion() As String
        Return Idioma.Descripcion
    End Function

    Public Shared Function FechaCompromiso() As String
        Return Idioma.FechaCompromiso
    End Function

    Public Shared Function FechaCompromisoAuditor() As String
        Return Idioma.FechaCompromisoAuditor
    End Function

    Public Shared Function FechaCompromisoSupervisor() As String
        Return Idioma.FechaCompromisoSupervisor
    End Function


    Public Shared Function Recomendaciones() As String
        Return Idioma.Recomendaciones
    End Function
    Public Shared Function Sitio() As String
        Return Idioma.SitioPrueba
    End Function

    Public Shared Function Amenaza() As String
        Return Idioma.Amenaza
    End Function
    ''' <summary>
    ''' CargoRI, CargoAA and CargoRS all return the same Cargo text, one caption for each of the
    ''' responsibility codes RI, AA and RS.
    ''' </summary>
    Public Shared Function CargoRI() As String
        Return Idioma.Cargo
    End Function

    Public Shared Function CargoAA() As String
        Return Idioma.Cargo
    End Function

    Public Shared Function CargoRS() As String
        Return Idioma.Cargo
    End Function

    Public Shared Function Auditoria() As String
        Return Idioma.Auditoria
    End Function
    Public Shared Function Prioridad() As String
        Return Idioma.PrioridadRecomendacion
    End Function


    Public Shared Function Responsable() As String
        Return Idioma.Funcionario
    End Function


    Public Shared Function NombreEmpresa() As String
        Return Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteRecomendacionesVencidasEnvio() As String
        Return Idioma.ReporteRecomendacionesVencidasEnvio
    End Function

    Public Shared Function Email() As String
        Return Idioma.Email
    End Function
    ''' <summary>
    ''' The three major titles correspond to the CI, PC and PS follow-up types that EtapaSeguimiento
    ''' recognises.
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarCI() As String
        Return Idioma.PlaneacionSeguimientoRecomendacionesCI
    End Function
    Public Shared Function TitMayorReporteResponsablesImplantarPC() As String
        Return Idioma.PlaneacionSeguimientoRecomendacionesPC
    End Function
    Public Shared Function TitMayorReporteResponsablesImplantarPS() As String
        Return Idioma.PlaneacionSeguimientoRecomendacionesPS
    End Function
    Public Shared Function NoInformacion() As String
        Return Idioma.NoInformacion
    End Function
    ''' <summary>
    ''' Maps a responsibility code to its localized description: "RI", "AA" and "RS" each have their
    ''' own resource entry, and any other value returns an empty string.
    ''' </summary>
    Public Shared Function ReporteTipodeResponsabilidad(ByVal TipodeResponsabilidad As String) As String
        Dim responsabilidad As String = ""
        If TipodeResponsabilidad = "RI" Then
            responsabilidad = Idioma.ReporteTipodeResponsabilidadRI
        ElseIf TipodeResponsabilidad = "AA" Then
            responsabilidad = Idioma.ReporteTipodeResponsabilidadAA
        ElseIf TipodeResponsabilidad = "RS" Then
            responsabilidad = Idioma.ReporteTipodeResponsabilidadRS

        End If
        Return responsabilidad
    End Function

    ''' <summary>
    ''' The sender is the processing instance of the report, not Me, so the data is bound to that
    ''' instance and the definition's DataSource stays Nothing.
    ''' </summary>
    Private Sub ResponsableSeguimientoporRecomendacionparaEnvioCorreo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao As New audDaoEnvioCorreos()
        ' The filters come from the backing fields set through the properties; IdEstudio is not
        ' part of this query.
        Dim ds = dao.ReporteDatosAuditoresAsignadosResponsablesImplantarFiltrado(Me.TipoSeguimiento, Me.TipoResponsabilidad, Me.FechaEnvio, Me.IdEtapa, Me.NivelInforme, Me.IdEmpresa)

        ' Merging into a new table named "Table" copies the schema and rows of the first result
        ' table under a fixed name, so it matches the DataMember set below. A result with no
        ' tables would fail on Tables(0).
        Dim tablaDatos As New DataTable("Table")
        tablaDatos.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = tablaDatos
    End Sub

    ''' <summary>
    ''' Runs the same filtered query as NeedDataSource with the values passed in and returns True
    ''' when the first table has at least one row, otherwise False. The value comes back as an
    ''' Object because no return type is declared.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal FechaEnvio As Date, ByVal IdEtapa As String, NivelInforme As String, idEmpresa As Integer)

        Dim dao As New audDaoEnvioCorreos()
        Dim info As Boolean
        Dim ds = dao.ReporteDatosAuditoresAsignadosResponsablesImplantarFiltrado(TipoSeguimiento, TipoResponsabilidad, FechaEnvio, IdEtapa, NivelInforme, idEmpresa)
        If ds.Tables(0).Rows.Count > 0 Then
            info = True
        Else
            info = False
        End If

        Return info
    End Function

    ''' <summary>
    ''' Module caption, paired with ModuloDato, which supplies the audit module name shown beside
    ''' it.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return Idioma.Modulo
    End Function


    Public Shared Function ModuloDato() As String
        Return Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaPlan() As String
        Return Idioma.FechaPlan
    End Function
    Public Shared Function FechaReporte() As String
        Return Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the licence line from the first row of the acquired licence data. For example, a
    ''' Licencia caption of "Licencia" and a company row named "X" produce "Licencia X". If no
    ''' licence row is returned, indexing row 0 throws.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim DaoEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoEm As New DaoEmpresa

        Dim ds = DaoEm.LicenciaAdquirida()

        Return Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")

    End Function

End Class
