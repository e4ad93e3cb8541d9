' Sets up a Telerik report of e-mails sent to the people responsible for implementing or
' supervising recommendations. Callers set the public properties, and each setter copies its value
' into the report parameter of the same name and then into a private field. When the engine raises
' NeedDataSource, the handler queries the e-mail send log with the stored responsibility type,
' follow-up type and company id, binds the rows as "Table" and builds the subtitle from the first
' row. Most shared functions return localized captions from the language resources. The rest load
' study, company or licence names through the service locator or a data access object.
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class CorreosEnviadosResponsablesdeImplantaroSupervisar

    ''' <summary>
    ''' Backing field for IdEstudio, read back by the getter; the same value also lives in the
    ''' "IdEstudio" report parameter.
    ''' </summary>
    Private _idEstudio As Integer
    Public Overloads Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            'Se cargan los valores del reporte
            InicializarEstudio(value)

            ' The parameter is written before the field, so if writing the parameter throws, the
            ' field keeps its previous value. The other setters follow the same order.
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Writes into the parameter collection by name, so the report definition must declare a
    ''' parameter called "IdEstudio".
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' The data query in NeedDataSource reads this field through the IdEmpresa property, not the
    ''' report parameter.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Overloads Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            'Se cargan los valores del reporte
            InicializarEmpresa(value)

            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Holds one of the follow-up codes "CI", "PC" or "PS" used by EtapaSeguimiento and
    ''' TitMayorReporteMotivosResultadosFechaCorte; the query also receives it as is.
    ''' </summary>
    Private _tipoSeguimiento As String
    Public Overloads Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            'Se cargan los valores del reporte
            InicializarTipoSeguimiento(value)

            _tipoSeguimiento = value
        End Set
    End Property
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub


    ''' <summary>
    ''' Maps a follow-up code to its stage name, for example "PC" to the compliance-test text. Any
    ''' other code, Nothing included, falls through every branch and yields an empty string.
    ''' </summary>
    Public Shared Function EtapaSeguimiento(ByVal TipoSeguimiento As String) As String
        Dim Etapa As String = ""
        If TipoSeguimiento = "CI" Then
            Etapa = My.Resources.Idioma.ControlInterno
        ElseIf TipoSeguimiento = "PC" Then
            Etapa = My.Resources.Idioma.PruebasCumplimiento
        ElseIf TipoSeguimiento = "PS" Then
            Etapa = My.Resources.Idioma.PruebasSustantivas
        End If
        Return Etapa
    End Function

    ''' <summary>
    ''' Holds the responsibility code "RI", "AA" or "RS" that ReporteTipodeResponsabilidad turns
    ''' into a title and the send-log query filters on.
    ''' </summary>
    Private _tipoResponsabilidad As String
    Public Overloads Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            'Se cargan los valores del reporte
            InicializarTipoResponsabilidad(value)

            _tipoResponsabilidad = value
        End Set
    End Property
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' IdEtapa, NivelInforme and FechaEnvio reach the report only as parameters; NeedDataSource
    ''' does not read them.
    ''' </summary>
    Private _idEtapa As String
    Public Overloads Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            'Se cargan los valores del reporte
            InicializarEtapa(value)

            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _nivelInforme As String
    Public Overloads Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            'Se cargan los valores del reporte
            InicializarNivel(value)

            _nivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivel(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub

   
    Private _fechaEnvio As DateTime
    Public Overloads Property FechaEnvio() As DateTime
        Get
            Return _fechaEnvio
        End Get
        Set(ByVal value As DateTime)
            'Se cargan los valores del reporte
            InicializarFechaEnvio(value)

            _fechaEnvio = value
        End Set
    End Property
    Protected Sub InicializarFechaEnvio(ByVal fechaEnvio As DateTime)
        Me.ReportParameters("FechaEnvio").Value = fechaEnvio
    End Sub

    ''' <summary>
    ''' Loads the study through the risk-management service and returns the name from its first row,
    ''' so the id must match an existing study.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicioAdministracionEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudios As DsEstudio
        Estudios = servicioAdministracionEstudio.CargarEstudio(idEstudio)
        Return Estudios.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Takes a study id, not a company id: the company name comes from the same study record as
    ''' obtenerNombreEstudio.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicioAdministracionEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudios As DsEstudio
        Estudios = servicioAdministracionEstudio.CargarEstudio(idEstudio)
        Return Estudios.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Unlike obtenerNombreEmpresa, this looks the company up by its own id through the company
    ''' configuration service and returns the first row's name.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These parameterless functions return resource strings, so captions follow the language the
    ''' resources resolve to at render time.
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

    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

  
    Public Shared Function FechaCompromisoAuditor() As String
        Return My.Resources.Idioma.FechaCompromisoAuditor
    End Function

    Public Shared Function FechaCompromisoSupervisor() As String
        Return My.Resources.Idioma.FechaCompromisoSupervisor
    End Function

    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones        
    End Function

    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function


    Public Shared Function Cargo() As String
        Return My.Resources.Idioma.Cargo
    End Function

    Public Shared Function CargoAA() As String
        Return My.Resources.Idioma.Cargo
    End Function

    Public Shared Function CargoRS() As String
        Return My.Resources.Idioma.Cargo
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function Prioridad() As String
        Return My.Resources.Idioma.PrioridadRecomendacion
    End Function

    Public Shared Function Funcionario() As String
        Return My.Resources.Idioma.Funcionario
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteRecomendacionesVencidasEnvio() As String
        Return My.Resources.Idioma.ReporteRecomendacionesVencidasEnvio
    End Function

    Public Shared Function Email() As String
        Return My.Resources.Idioma.Email
    End Function

    ''' <summary>
    ''' The three TitMayorReporteResponsablesImplantar functions give the planning titles for the
    ''' CI, PC and PS follow-up types, one function per code.
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarCI() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesCI
    End Function

    Public Shared Function TitMayorReporteResponsablesImplantarPC() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPC
    End Function

    Public Shared Function TitMayorReporteResponsablesImplantarPS() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPS
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Same pattern as EtapaSeguimiento: "RI", "AA" or "RS" pick a title, and any other value
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function ReporteTipodeResponsabilidad(ByVal TipodeResponsabilidad As String) As String
        Dim TitMayor As String = ""
        If TipodeResponsabilidad = "RI" Then
            TitMayor = My.Resources.Idioma.ReporteCorreosEnviadosTipodeResponsabilidadRI
        ElseIf TipodeResponsabilidad = "AA" Then
            TitMayor = My.Resources.Idioma.ReporteCorreosEnviadosTipodeResponsabilidadAA
        ElseIf TipodeResponsabilidad = "RS" Then
            TitMayor = My.Resources.Idioma.ReporteCorreosEnviadosTipodeResponsabilidadRS
        End If
        Return TitMayor
    End Function

    ''' <summary>
    ''' Selects the execution-stage title for a follow-up code; an unknown code yields an empty
    ''' string.
    ''' </summary>
    Public Shared Function TitMayorReporteMotivosResultadosFechaCorte(ByVal TipoSeguimiento As String) As String
        Dim TitMayor As String = ""
        If TipoSeguimiento = "PC" Then
            TitMayor = My.Resources.Idioma.EjecucionSeguimientoPC
        ElseIf TipoSeguimiento = "PS" Then
            TitMayor = My.Resources.Idioma.EjecucionSeguimientoPS
        ElseIf TipoSeguimiento = "CI" Then
            TitMayor = My.Resources.Idioma.EjecucionSeguimientoCI
        End If
        Return TitMayor
    End Function

    ''' <summary>
    ''' Fires when the report engine needs data. The query uses the property values set earlier, so
    ''' TipoResponsabilidad, TipoSeguimiento and IdEmpresa must be assigned before rendering.
    ''' </summary>
    Private Sub ReporteCorreosEnviados_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, and the data must be bound to it
        ' rather than to the definition.
        Dim processingReport = DirectCast(sender, Processing.Report)
        Dim DaoCorreosEnviados = New audDaoEnvioCorreos()
        Dim DsCorreosEnviados As DataSet = DaoCorreosEnviados.ConsultarLogEnviocorreoDetalladoRIoRS(TipoResponsabilidad, TipoSeguimiento, IdEmpresa)
        ' Copies the first result table into a new table named "Table" so its name matches the
        ' DataMember set below.
        Dim Tabla As New DataTable("Table")
        Tabla.Merge(DsCorreosEnviados.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = Tabla
        ' Builds the subtitle from the first row's FechaEnvio, shown as day/month/year. For "RI"
        ' and "CI" it reads the RI title, a space, the date, " - " and the internal-control stage
        ' name. Row 0 must exist; ExisteInfo runs the same query and reports whether it returns
        ' rows.
        txtTituloMenor.Value = ReporteTipodeResponsabilidad(TipoResponsabilidad) + " " + Format(DsCorreosEnviados.Tables(0).Rows(0)("FechaEnvio"), "dd/MM/yyyy") + " - " + EtapaSeguimiento(TipoSeguimiento)

    End Sub

    ''' <summary>
    ''' Runs the same send-log query as NeedDataSource with the same three filters and returns True
    ''' only when the first table has at least one row.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String, ByVal IdEmpresa As Integer)
        Dim DaoCorreosEnviados = New audDaoEnvioCorreos()
        Dim Ds As DataSet = DaoCorreosEnviados.ConsultarLogEnviocorreoDetalladoRIoRS(TipoResponsabilidad, TipoSeguimiento, IdEmpresa)
        Dim Existe As Boolean
        If Ds.Tables(0).Rows.Count > 0 Then
            Existe = True
        Else
            Existe = False
        End If
        Return Existe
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
    ''' Reads the licence holder through the company data access object and appends the first row's
    ''' company name to the licence caption, separated by a space.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioEmpresa As IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoEmpresa = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds = DaoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
