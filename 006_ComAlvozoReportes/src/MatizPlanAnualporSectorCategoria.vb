Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.Extra
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Drawing.Printing
Partial Public Class MatizPlanAnualporSectorCategoria
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub


    Private _annoFiscal As Integer
    ''' <summary>
    ''' The setter writes the named report parameter as well as the field, because designer
    ''' expressions read Parameters.AnnoFiscal while NeedDataSource reads the field; setting only
    ''' one would leave them out of step.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        'Es el getter 
        Get
            'se regresa el valor del campo privado 
            Return Me._annoFiscal
        End Get
        'Es el setter 
        Set(ByVal Value As Integer)
            'Se inicializan los parametros del reporte con los nuevos valores 
            Me.InicializarAnnoFiscal(Value)
            'Se guarda el valor en el campo privado 
            Me._annoFiscal = Value
        End Set
    End Property
    ''' <summary>
    ''' The key must equal a parameter name declared in InitializeComponent; the lookup is by
    ''' string.
    ''' </summary>
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        'Se inicializa el parametro 
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        'Es el getter 
        Get
            'se regresa el valor del campo privado 
            Return Me._idEmpresa
        End Get
        'Es el setter 
        Set(ByVal Value As Integer)
            'Se inicializan los parametros del reporte con los nuevos valores 
            Me.InicializarEmpresa(Value)
            'Se guarda el valor en el campo privado 
            Me._idEmpresa = Value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        'Se inicializa el parametro 
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idSector As Integer
    Public Property IdSector() As Integer
        'Es el getter 
        Get
            'se regresa el valor del campo privado 
            Return Me._idSector
        End Get
        'Es el setter 
        Set(ByVal Value As Integer)
            'Se inicializan los parametros del reporte con los nuevos valores 
            Me.InicializarSector(Value)
            'Se guarda el valor en el campo privado 
            Me._idSector = Value
        End Set
    End Property
    Protected Sub InicializarSector(ByVal IdSector As Integer)
        'Se inicializa el parametro 
        Me.ReportParameters("IdSector").Value = IdSector
    End Sub
    Private _idTrabajoAuditoria As Integer
    Public Property IdTrabajoAuditoria() As Integer
        'Es el getter 
        Get
            'se regresa el valor del campo privado 
            Return Me._idTrabajoAuditoria
        End Get
        'Es el setter 
        Set(ByVal Value As Integer)
            'Se inicializan los parametros del reporte con los nuevos valores 
            Me.InicializarTrabajoAuditoria(Value)
            'Se guarda el valor en el campo privado 
            Me._idTrabajoAuditoria = Value
        End Set
    End Property
    Protected Sub InicializarTrabajoAuditoria(ByVal IdTrabajoAuditoria As Integer)
        'Se inicializa el parametro 
        Me.ReportParameters("IdTrabajoAuditoria").Value = IdTrabajoAuditoria
    End Sub
    '-------------------------------------------descripcion periodo anual-----------------------------------------------
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim _LNPlanAnual As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim objDaoPlan As New audDaoPlanAnualAuditoria
        Dim dtsPlanAno As DataSet
        dtsPlanAno = objDaoPlan.ConsultarAnnoFiscal(AnnoFiscal)
        Dim periodo As Object
        ' Only the first row is used, so ConsultarAnnoFiscal must return at least one row for the
        ' year or Rows(0) throws. The result is the start and end dates joined by a dash.
        periodo = dtsPlanAno.Tables(0).Rows(0).Item("FechaInicio") & "-" & dtsPlanAno.Tables(0).Rows(0).Item("FechaFin")
        Return periodo
    End Function
    '---------------------------------------------FUNCIONES DE NOMBRES-----------------------------------------------------
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim objLogicaNegocio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dtsEmpresaSeleccionada As DsEmpresa
        dtsEmpresaSeleccionada = objLogicaNegocio.CargarEmpresa(IdEmpresa)
        Dim nomEmpresa As String
        ' Only the first row of TblEmpresa is read; an unknown IdEmpresa with no row throws here.
        nomEmpresa = dtsEmpresaSeleccionada.TblEmpresa(0).nombreEmpresa
        Return nomEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    'titulo perfil reporte nivel uno
    Public Shared Function ReporteNivelUno() As String
        Return My.Resources.Idioma.PerfilNivelUnoMatrizPlanAnualExternas
    End Function
    '-------mostrar nombre de tipo de auditoria---------------------------------------
    Public Shared Function NombreTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        'LOGICA DE NEGOCIO
        Dim objLogNeg As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        'dataset que contendra el nombre del tipo de auditoria
        Dim dtsTiposAuditoria As DsTiposAuditoria
        dtsTiposAuditoria = objLogNeg.ConsultarTiposAuditoria(IdTipoAuditoria)
        'el nombre del tipo se regresa para mostrar en el jtable
        Return dtsTiposAuditoria.TipoAuditoria(0).NombreAuditoria
    End Function
    ''' <summary>
    ''' This overload takes no argument, so an expression calling NombreTipoAuditoria() gets the
    ''' label text and not a lookup.
    ''' </summary>
    Public Shared Function NombreTipoAuditoria() As String
        Return My.Resources.Idioma.Factor
    End Function
    Public Shared Function ReporteMatrizSectorCategoria() As String
        Return My.Resources.Idioma.ReporteMatrizSectorCategoria
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Categoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function
    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.ImpactoExpoRiesgo
    End Function
    Public Shared Function Empresa() As String
        Return My.Resources.Idioma.Empresa
    End Function
    Public Shared Function Sector() As String
        Return My.Resources.Idioma.Sector
    End Function
    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function
    Public Shared Function ResultadoTotal() As String
        Return My.Resources.Idioma.ResultadoTotalSector
    End Function
    Public Shared Function Ranking() As String
        Return My.Resources.Idioma.Prioridad
    End Function
    'mostrar nombre de aplicacion
    Public Shared Function NombreAplicacion(ByVal IdTrabajoAuditoria As Integer)
        'logica de negocio
        Dim objDaoTrab As New audDaoTrabajoAuditoria
        Dim dtsTrabajos As DsTrabajosAuditoria
        dtsTrabajos = objDaoTrab.ConsultartrabajosporIdTrabajo(IdTrabajoAuditoria)
        ' Only the first row is read, so the id must match an existing audit job.
        Return dtsTrabajos.TblTrabajosAuditoria(0).NombreTrabajoAuditoria

    End Function
    ''' <summary>
    ''' The data source is bound here, on the processing instance passed as sender, so each render
    ''' queries again with the current property values.
    ''' </summary>
    Private Sub ReportePriorizacionEntidadesPorNivelSeg_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        'Asignar la referencia al tipo de reporte que necesita la fuente de datos 
        Dim processingReport As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)
        'Crear una instancia de la clase que contine metodos para llenar el dataset 
        Dim objDao As New audDaoHistoricoExpoARiesgosFactor
        Dim dsHistorico As DsHistoricoPlan
        Dim dt As DataTable

        ' This reads the backing fields, not ReportParameters, so AnnoFiscal, IdSector and
        ' IdEmpresa must be set through the properties before the report renders.
        dsHistorico = objDao.reporteConsultarValoresMatrizPlanAnualporEmpresaycategoria(AnnoFiscal, 0, IdSector, IdEmpresa)
        'Asignar en el reporte la propiedad que recibe el DataSet 
        For Each fila As DsHistoricoPlan.TblHistoricoPlanRow In dsHistorico.TblHistoricoPlan
            ' Every row gets the same value, the sum of total over the whole table, stored as text
            ' so TextBox16 can show each row's share as total*100/ponderacion. With totals 30, 50
            ' and 20 the sum is 100 and the shares print as 30.00, 50.00 and 20.00. An empty table
            ' skips the loop.
            fila.ponderacion = dsHistorico.TblHistoricoPlan.Compute("sum(total)", "").ToString
        Next

        ' The new table's name must match the DataMember set below, or the report finds no rows.
        ' Merge copies both the schema and the rows of TblHistoricoPlan.
        dt = New DataTable("Table")
        dt.Merge(dsHistorico.TblHistoricoPlan)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub
    ''' <summary>
    ''' Label functions like this one are shared so report expressions can call them by name; the
    ''' text comes from the Idioma resources.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function
    '------------------------------Funcion de Fecha con etiqueta----------------------
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    '------------------------------Funcion de Fecha del reporte----------------------
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    '---------------------------------------Funcion de licencia -------------------------
    Public Shared Function Licencia() As String
        Dim objLogicaNegocio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objDataacces As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dtsEmpresaSeleccionada As DataSet
        dtsEmpresaSeleccionada = objDataacces.LicenciaAdquirida()
        ' The licence holder name comes from the first row of the first table returned by
        ' LicenciaAdquirida.
        Return (My.Resources.Idioma.Licencia + " " & dtsEmpresaSeleccionada.Tables(0).Rows(0).Item("nombreEmpresa"))
    End Function
End Class
