Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Barcodes
Imports Com.Alvozo.LogicaNegocio
Partial Public Class ReporteCaracterizacionProcesos : Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' NeedDataSource fires only while DataSource is Nothing, so the definition is left empty
        ' and the data is bound per render in ReporteCaracterizacionProcesos_NeedDataSource.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Also copies the value into the IdEmpresa report parameter, so both hold the same id.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Called from a text box expression with the IdEstudio parameter. Reads the first row of
    ''' TblEstudio, so the study has to exist.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim Estudio As LogicaNegocio.DsEstudio
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Estudio = servicio.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Same lookup as obtenerNombreEstudio, but returns the company name of the study's first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim Estudio As LogicaNegocio.DsEstudio
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Estudio = servicio.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEmpresa
    End Function
    Public Shared Function [TipoAuditoria]() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function
    Public Shared Function [Auditoria]() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' The page footer concatenates this text directly with PageNumber.
    ''' </summary>
    Public Shared Function [Pagina]() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function [NombreEmpresa]() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function [NombreEstudio]() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Also copies the value into the IdEstudio report parameter. The header text boxes
            ' pass that parameter to obtenerNombreEmpresa and obtenerNombreEstudio.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim Estudio As LogicaNegocio.DsEstudio
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Estudio = servicio.CargarEstudio(IdEstudio)
        Return Estudio.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteCaracterizacionProcesos() As String
        Return My.Resources.Idioma.ReporteCaracterizacionProcesos
    End Function
    Public Shared Function NombreProceso() As String
        Return My.Resources.Idioma.NombreProceso
    End Function
    Public Shared Function ObjetivosProceso() As String
        Return My.Resources.Idioma.ObjetivosProceso
    End Function
    Public Shared Function ProcesoInicia() As String
        Return My.Resources.Idioma.ProcesoInicia
    End Function
    Public Shared Function ProcesoTermina() As String
        Return My.Resources.Idioma.ProcesoTermina
    End Function
    Public Shared Function EntradasProceso() As String
        Return My.Resources.Idioma.EntradasProceso
    End Function
    Public Shared Function SalidasProceso() As String
        Return My.Resources.Idioma.SalidasProceso
    End Function
    Public Shared Function ProveedoresProceso() As String
        Return My.Resources.Idioma.ProveedoresProceso
    End Function
    Public Shared Function ClientesProceso() As String
        Return My.Resources.Idioma.ClientesProceso
    End Function
    Public Shared Function RequisitosPorCumplir() As String
        Return My.Resources.Idioma.RequisitosPorCumplir
    End Function
    Public Shared Function RequisitosParaClientes() As String
        Return My.Resources.Idioma.RequisitosParaClientes
    End Function
    Public Shared Function RequisitosLegales() As String
        Return My.Resources.Idioma.RequisitosLegales
    End Function
    Public Shared Function RequisitosParaEmpresa() As String
        Return My.Resources.Idioma.RequisitosParaEmpresa
    End Function
    Public Shared Function IndicadoresProceso() As String
        Return My.Resources.Idioma.IndicadoresProceso
    End Function
    Public Shared Function RecursosProceso() As String
        Return My.Resources.Idioma.RecursosProceso
    End Function
    Public Shared Function MetodoSeguimiento() As String
        Return My.Resources.Idioma.MetodoSeguimiento
    End Function
    Public Shared Function DocumentacionAplicable() As String
        Return My.Resources.Idioma.DocumentacionAplicable
    End Function
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function
    ''' <summary>
    ''' Filters by the IdEstudio property, not by the report parameter, so a caller has to set the
    ''' property before rendering. The designer groups rows on the tipo column and binds the detail
    ''' and report header text boxes to columns such as id, descripcion and nombreProceso, so the
    ''' query has to return them.
    ''' </summary>
    Private Sub ReporteCaracterizacionProcesos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoCaracterizacion As AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoCaracterizacion)
        ' Binds the data to the processing instance passed as sender and leaves the definition's
        ' DataSource as Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dbase As AccesoDatos.IDataBase
        dbase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim resultado As DataTable
        ' The table is named "Table" so that it matches the DataMember set below.
        resultado = New DataTable("Table")
        resultado.Merge(daoCaracterizacion.ConsultaReporteCaracterizacionProceso(IdEstudio).Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = resultado
    End Sub
    ''' <summary>
    ''' Runs the same query as the report. Returns True when its first table has at least one row,
    ''' so a caller can skip rendering an empty report.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer)
        Dim daoCaracterizacion As AccesoDatos.SistemaGestionRiesgos.IDaoCaracterizacion = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoCaracterizacion)
        Dim resultado As DataSet = daoCaracterizacion.ConsultaReporteCaracterizacionProceso(IdEstudio)
        Dim existeInfoProcesos As Boolean
        If resultado.Tables(0).Rows.Count > 0 Then
            existeInfoProcesos = True
        Else
            existeInfoProcesos = False
        End If
        Return existeInfoProcesos
    End Function
    Public Shared Function [Modulo]() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function [ModuloDato]() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function [FechaPlan]() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    Public Shared Function [FechaReporte]() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Appends the nombreEmpresa of the first licence row after a space. A result with no rows
    ''' raises an error while the footer renders.
    ''' </summary>
    Public Shared Function [Licencia]() As String
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim obj As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim resultado As DataSet = obj.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia + " " & resultado.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
