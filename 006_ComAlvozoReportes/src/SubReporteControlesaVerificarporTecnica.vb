' Subreport that lists the controls chosen for one audit technique in one study, built on Telerik
' Reporting. Setting IdEmpresa, IdEstudio or IdTecnicaAuditoriaSeleccionada first writes the value
' into the report parameter of the same name and then into its backing field. At processing time
' NeedDataSource reads the study and technique parameters back from the processing report, loads
' the chosen controls, and binds them as a table named "Table". The shared functions give report
' expressions localized labels plus company, study and license names looked up through services
' and data access objects.
Imports Com.Alvozo.LogicaNegocio
Imports System.Data

Partial Public Class SubReporteControlesaVerificarporTecnica

#Region "Lista controles para cada etapa"
    Private _idEmpresa As Int32
    Public Sub New()
        Me.InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource when the report is processed,
        ' which is where the data is bound.
        Me.DataSource = Nothing
    End Sub

    Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Int32)
            ' The report parameter is set before the field, so the value that processing reads
            ' matches the property value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the company name comes back as Object. Only the first row of
    ''' TblEmpresa is read.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa
        servicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa

        dsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)

        Return dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' Each label function returns a string from the project's Idioma resources, so the text
    ''' follows the culture those resources resolve.
    ''' </summary>
    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function ListaControles() As String
        Return My.Resources.Idioma.ListaControlesVerificar
    End Function


    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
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

    Private _idEstudio As Int32
    Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Int32)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idTecnicaAuditoriaSeleccionada As Int32
    Property IdTecnicaAuditoriaSeleccionada() As Int32
        Get
            Return _idTecnicaAuditoriaSeleccionada
        End Get
        Set(ByVal value As Int32)
            InicializarTecnica(value)
            _idTecnicaAuditoriaSeleccionada = value
        End Set
    End Property

    Protected Sub InicializarTecnica(ByVal IdTecnicaAuditoriaSeleccionada As Integer)
        Me.ReportParameters("IdTecnicaAuditoriaSeleccionada").Value = IdTecnicaAuditoriaSeleccionada
    End Sub

    ''' <summary>
    ''' Loads the study through the stage-one risk management service and returns the name from its
    ''' first row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim servicioEtapaUno As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio

        dsEstudio = servicioEtapaUno.CargarEstudio(IdEstudio)

        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function


    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    Private Sub SubReporteControlesaVerificarporTecnica_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim parametroIdEstudio As String
        ' The study id is passed on as text, so a parameter value of 12 becomes "12".
        parametroIdEstudio = processingReport.Parameters("IdEstudio").ToString()

        Dim parametroIdTecnicaAuditoriaSeleccionada As Int32
        ' The parameter text is converted implicitly to Int32, so "7" becomes 7. Text that is not
        ' numeric fails the conversion here.
        parametroIdTecnicaAuditoriaSeleccionada = processingReport.Parameters("IdTecnicaAuditoriaSeleccionada").ToString()

        Dim accesoControlesE6yE7 As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoControlesE6yE7
        Dim dsControlesElegidos As DataSet
        dsControlesElegidos = accesoControlesE6yE7.ControlElegidoEtapa6(parametroIdEstudio, parametroIdTecnicaAuditoriaSeleccionada)

        ' Only the first table of the result is merged, copying its schema and rows. The new table
        ' is named "Table" so that the DataMember set below matches it.
        Dim tablaControles As New DataTable("Table")
        tablaControles.Merge(dsControlesElegidos.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = tablaControles

    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Builds the license label, a space, and then the nombreEmpresa value from the first row that
    ''' LicenciaAdquirida returns.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As Configuracion.IConfiguracionEmpresa

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim dsLicencia As DataSet
        dsLicencia = dao.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function


#End Region

End Class
