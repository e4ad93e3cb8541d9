' Builds a Telerik sub-report that lists the scenarios linked to one threat within one study.
' Setting IdEmpresa or IdEstudio copies the value into the report parameter of the same name. When
' Telerik raises NeedDataSource, the handler reads the IdEstudio and IdAmenaza parameters, queries
' the hallazgos DAO and binds the first result table under the member name "Table". The shared
' functions return localized text from the Idioma resources and look up company, study and license
' names.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl

Partial Public Class SubReporteEscenariosAsociadosAmenaza

    Public Sub New()
        InitializeComponent()
        ' With DataSource left as Nothing, Telerik raises NeedDataSource while rendering, and that
        ' handler supplies the rows.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer

    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)

            ' The report parameter is written before the backing field, so the getter reports a
            ' value only after the parameter assignment succeeded.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        'Se obtiene informacion de una empresa para obtener su nombre.
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim ds As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row only, so an id with no matching company has no row 0
        ' to read.
        Return ds.TblEmpresa(0).nombreEmpresa

    End Function

    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function Escenarios() As String
        Return My.Resources.Idioma.EscenariosImpactadosAmenazas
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

    Private _idEstudio As Integer


    Public Property IdEstudio As Integer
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

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        'se obtiene el nombre del estudio actual
        Dim ds1 As DsEstudio
        ds1 = servicioEstudio.CargarEstudio(IdEstudio)
        ' Like the company lookup, this reads only the first row of the study table.
        Return ds1.TblEstudio(0).nombreEstudio

    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    Private Sub SubReporteEscenariosAsociadosAmenaza_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' Parameters are read from the processing instance passed as sender, so they hold the
        ' values resolved for this rendering rather than the definition's.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim idEstudio As String = processingReport.Parameters.Item("IdEstudio").ToString
        ' Both ids are passed to the DAO as strings.
        Dim idAmenaza As String = processingReport.Parameters.Item("IdAmenaza").ToString

        'Consultar escenario

        Dim daoHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dataset As DataSet = daoHallazgos.ConsultarEscenariosporAmenaza(idEstudio, idAmenaza)
        ' Merging the first result table into a new table named "Table" keeps the name in step
        ' with the DataMember set below, whatever name the DAO gave its table.
        Dim tbl As New DataTable("Table")
        tbl.Merge(dataset.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = tbl

    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String

        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        'Datos a mostrar para la licencia
        Dim dataset As DataSet = daoEmpresa.LicenciaAdquirida
        ' Joins the localized Licencia label, one space and nombreEmpresa from the first row of
        ' the first table that LicenciaAdquirida returns.
        Return My.Resources.Idioma.Licencia & " " & dataset.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
