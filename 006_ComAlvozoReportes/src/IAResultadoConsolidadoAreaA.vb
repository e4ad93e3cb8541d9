' Defines a Telerik report of consolidated audit results per organizational area for one company
' and study. Setting IdEmpresa, IdSitio, IdEstudio or NivelInforme stores the value and also
' writes the matching report parameter. NeedDataSource later reads the company and study
' parameters back to load the grouped detail rows. The shared functions feed report expressions:
' most return localized labels, and the Promedio functions each rerun the consolidated-average
' query and read one column of its first row. Lookups by company or study take their ids as
' arguments from the expressions rather than reading them from instance state.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete

Partial Public Class IAResultadoConsolidadoAreaA
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' DataSource is left empty so that the NeedDataSource handler below supplies the rows when
        ' the report is processed.
        Me.DataSource = Nothing
    End Sub
#Region "Propiedades"
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the backing field, so if that assignment throws, the
            ' property keeps its previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' NeedDataSource reads this parameter back by the same name "IdEmpresa", so the two names
        ' must stay in step.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _IdSitio As String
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
        ' IdSitio is kept as text and passed to the "IdSitio" parameter unchanged.
        Me.ReportParameters("IdSitio").Value = IdSitio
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

#End Region
#Region "MetodosReporte"
    ''' <summary>
    ''' Resolves the company-configuration service, loads the company's data set and returns the
    ''' name in its first row. With no declared return type the result is an Object, and a company
    ''' with no rows fails at the index.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim empresa As IConfiguracionEmpresa = _
               DirectCast(LocalizadorServicios.ObtenerServicio( _
                          LocalizadorServicios.ConfiguracionEmpresa),  _
                          IConfiguracionEmpresa)
        Dim Tabla As DsEmpresa

        Tabla = empresa.CargarEmpresa(IdEmpresa)

        Return Tabla.TblEmpresa(0).nombreEmpresa
    End Function
    Private _NivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _NivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _NivelInforme = value
        End Set
    End Property

    Protected Sub InicializarNivel(ByVal IdNivel As String)
        ' The property is called NivelInforme, but the parameter it fills is named "IdNivel".
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub
    ''' <summary>
    ''' Every label function reads My.Resources.Idioma, so the text follows the current UI culture.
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
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim evaluacion As ISistemaGestionRiesgosEtapaUno
        Dim Tabla As DsEstudio

        ' The located service is assigned to the interface by implicit conversion, with no
        ' DirectCast as in NombreEstudioActual's sibling lookups.
        evaluacion = LocalizadorServicios.ObtenerServicio( _
                           LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Tabla = evaluacion.CargarEstudio(IdEstudio)

        Return Tabla.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function Reporte() As String
        Return My.Resources.Idioma.ResumenConsolidadoArea
    End Function
    Public Shared Function Resultado() As String
        Return My.Resources.Idioma.ResultadoPrueba
    End Function
    ''' <summary>
    ''' Maps a level code to its localized label, so "AS" gives NivelInformeAS. Any other code,
    ''' Nothing included, matches no case and returns the empty string.
    ''' </summary>
    Public Shared Function InformeNivel(ByVal IdNivel As String) As String
        Dim nivel As String = ""
        Select Case IdNivel
            Case "SA"
                nivel = My.Resources.Idioma.NivelInformeSA
            Case "AS"
                nivel = My.Resources.Idioma.NivelInformeAS
            Case "AC"
                nivel = My.Resources.Idioma.NivelInformeAC
        End Select
        Return nivel
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function
    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPDatosVerificados
    End Function
    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function
    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function
    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function
    Public Shared Function Hallazgo() As String
        Return My.Resources.Idioma.HallazgoPruebaSustantiva
    End Function
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function
    ''' <summary>
    ''' Each Promedio function creates a new DAO and reruns PromedioConsolidadoArea with an empty
    ''' third argument, so one render runs that query once per call. Each reads one column of row 0
    ''' and converts it to String implicitly. A DBNull value or an empty result fails at that point.
    ''' </summary>
    Public Shared Function PromedioValorPEE5(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")


        Return ds.Tables(0).Rows(0).Item("proAreaPE")
    End Function
    Public Shared Function PromedioTextoPEE5(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        ' Returns the column "descripcionProAreaPE_AC", while PromedioTextoPEE7 reads
        ' "descripcionProAreaPE" from the same row.
        Return ds.Tables(0).Rows(0).Item("descripcionProAreaPE_AC")
    End Function
    Public Shared Function PromedioPuntaje(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        Return ds.Tables(0).Rows(0).Item("proAreaPuntajeMaximo")
    End Function
    Public Shared Function PromedioPorcentaje(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")
        ' Formats with at least one integer digit and exactly two decimals, so 87.456 becomes
        ' "87.46" and 0.5 becomes "0.50".
        Return Format(ds.Tables(0).Rows(0).Item("proAreaPorcentajeCumplimiento"), "#0.00")


    End Function
    Public Shared Function PromedioValorPEE7(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        Return ds.Tables(0).Rows(0).Item("valorProAreaPE")
    End Function
    Public Shared Function PromedioTextoPEE7(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        Return ds.Tables(0).Rows(0).Item("descripcionProAreaPE")
    End Function
    Public Shared Function PromedioValorRRE7(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        Return ds.Tables(0).Rows(0).Item("valorProAreaRR")
    End Function
    Public Shared Function PromedioTextoRRE7(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As String

        Dim daoAuditiria As audEtapaSiete.audDaoInformeAuditoria
        daoAuditiria = New audEtapaSiete.audDaoInformeAuditoria()
        Dim ds As DataSet
        ds = daoAuditiria.PromedioConsolidadoArea(IdEmpresa, IdEstudio, "")

        Return ds.Tables(0).Rows(0).Item("descripcionProAreaRR")
    End Function
    ''' <summary>
    ''' Only converts the integer it receives to text, so 3 becomes "3"; it runs no query.
    ''' </summary>
    Public Shared Function PromedioRRE7(ByVal promedio As Integer) As String

        Return promedio
    End Function

    Public Shared Function Opinion() As String
        Return My.Resources.Idioma.OpinionAuditoriaPruebas

    End Function

#End Region
#Region "Necesidad de datos"
    ''' <summary>
    ''' The sender is the processing instance of this report, so the parameter values and the data
    ''' bound here apply to the current render.
    ''' </summary>
    Private Sub Evaluacion_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedDataSource
        Dim empresa As String
        Dim estudio As String
        Dim daoInformeAuditoria As audEtapaSiete.audDaoInformeAuditoria
        Dim DsMetodosPromedio As DataSet
        Dim report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' Both ids are turned into text before they reach the DAO, so company 12 is passed as
        ' "12".
        empresa = report.Parameters("IdEmpresa").ToString()
        estudio = report.Parameters("IdEstudio").ToString()

        daoInformeAuditoria = New audEtapaSiete.audDaoInformeAuditoria()
        ' Loads the rows grouped by area for the company and study, with an empty third argument
        ' as in the consolidated-average calls.
        DsMetodosPromedio = daoInformeAuditoria.PromedioAgrupadoArea(empresa, estudio, "")
        Dim tbmetodo As DataTable = New DataTable("Table")
        ' Merge copies the first result table's schema and rows into a new table named "Table".
        ' That name matches the DataMember set below.
        tbmetodo.Merge(DsMetodosPromedio.Tables(0))


        report.DataMember = "Table"
        ' Binding on the processing report rather than the definition keeps the definition's
        ' DataSource empty for later renders.
        report.DataSource = tbmetodo

    End Sub
#End Region
#Region "PagePiedePagina"
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Reads the acquired-license data set and returns the localized Licencia label, a space, and
    ''' the nombreEmpresa value of its first row, so a label "L" and a name "N" give "L N".
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim Empresa As IConfiguracionEmpresa = _
         DirectCast(LocalizadorServicios.ObtenerServicio( _
                    LocalizadorServicios.ConfiguracionEmpresa),  _
                    IConfiguracionEmpresa)
        Dim DaoEmpresa As DaoEmpresa
        DaoEmpresa = New DaoEmpresa()
        Dim ds As DataSet
        ds = DaoEmpresa.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region
End Class
