' Builds a Telerik report of noncompliance reasons counted per site and threat, giving each row a
' percentage. Callers set IdEstudio, IdEmpresa and IdEtapa, and each setter also writes the
' matching report parameter. Because the constructor clears DataSource, the NeedDataSource handler
' builds the data when the report runs, reading the stored study and stage values. The handler
' queries the data-access object once unfiltered, then once per returned site, and uses the
' per-site sum to work out percentages. The shared functions return localized captions or look up
' study, company and licence names through the service locators.
Imports System
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports LogicaNegocio = Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports AccesoDatos = Com.Alvozo.AccesoDatos
Imports AccesoDatosImpl = Com.Alvozo.AccesoDatosImpl
Imports System.Data
Imports Telerik.Reporting.Processing

Partial Public Class ReporteMotivosResultadosporSitioAmenaza
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Leaving DataSource empty makes Telerik raise NeedDataSource at processing time, so the data
    ''' is built then.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.DataSource = Nothing
    End Sub

    

    Private _idEstudio As Integer
    ''' <summary>
    ''' The setter writes the report parameter before storing the field, so the parameter and the
    ''' property stay the same.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa() As String
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
        Get
            Return _idEtapa
        End Get
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Takes the name from the first row of TblEstudio, so the study must exist.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim ds As LogicaNegocio.DsEstudio
        Dim servic As ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)


        ds = servic.CargarEstudio(idEstudio)


        Return ds.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Looks the company up through the study id, not a company id, and returns nombreEmpresa from
    ''' the study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim ds As LogicaNegocio.DsEstudio
        Dim servic As ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)


        ds = servic.CargarEstudio(idEstudio)


        Return ds.TblEstudio(0).nombreEmpresa


    End Function

    ''' <summary>
    ''' Each caption function returns a string from the Idioma resources, so it follows the current
    ''' UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.MotivoIncumplimiento
    End Function

    Public Shared Function Totales() As String
        Return My.Resources.Idioma.Totales
    End Function

    Public Shared Function CantidadVeces() As String
        Return My.Resources.Idioma.CantidadVeces
    End Function
    Public Shared Function porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteMotivosResultadosXSitioAmenaza() As String
        Return My.Resources.Idioma.MotivosResultadosporSitioyAmenazaPC
    End Function

    Protected Sub ReporteMotivosResultadosporSitioAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim servicio As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim IdEtapa = Me.IdEtapa

        Dim dao = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoResultadosEvaluacionCumplimientoporSitioAmenaza()


        ' Empty strings leave the extra filters open, giving one row per selected site with its
        ' numeroveces.
        Dim resultadosDataSet = dao.CantidadMotivosporSitioyAmenaza(Me.IdEstudio, IdEtapa, "", "", "", "")

        'Calculo el porcentaje

        Dim TotalCantidadVecesEnIncumplimientos As Integer = 0


        For Each row As DataRow In resultadosDataSet.Tables(0).Rows

            ' Queries again, limited to this row's site, to get that site's detail rows.
            Dim resultadosMotivosDataSet = dao.CantidadMotivosporSitioyAmenaza(Me.IdEstudio, IdEtapa, CStr(row("idSitioSeleccionado")), "", "", "")

            ' The total is summed only over this site's rows, so each percentage is relative to
            ' its own site.
            TotalCantidadVecesEnIncumplimientos += CInt(resultadosMotivosDataSet.Tables(0).Compute("sum(numeroveces)", "").ToString())


            For Each rowDetalle As DataRow In resultadosMotivosDataSet.Tables(0).Rows
                ' Uses the outer row's numeroveces over the site total and rounds to two decimals
                ' through the format string. For example, 3 of 8 gives 37.5, formatted "37.50",
                ' stored as 37.5.
                rowDetalle("porcentaje") = CType(Format(row("numeroveces") * 100 / TotalCantidadVecesEnIncumplimientos, "#,##0.00"), Decimal)


                ' Copies the value back into the outer row, because only resultadosDataSet is
                ' bound. The detail dataset is thrown away.
                row("porcentaje") = rowDetalle("porcentaje")

            Next
            ' Resetting the total keeps one site's sum from adding into the next.
            TotalCantidadVecesEnIncumplimientos = 0
        Next


        ' Copying into a table named "Table" matches the DataMember set below.
        Dim nuevaTabla As New DataTable("Table")
        nuevaTabla.Merge(resultadosDataSet.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = nuevaTabla
    End Sub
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
    ''' Adds the nombreEmpresa from the first row of the acquired-licence dataset to the localized
    ''' licence label.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim config As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ds As DataSet = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

    Public Shared Function RIvsRR() As String
        Return My.Resources.Idioma.RIvsRR
    End Function
    Public Shared Function NivelRiesgo() As String
        Return My.Resources.Idioma.Riesgo
    End Function


End Class
