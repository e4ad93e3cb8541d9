' Builds a Telerik report that lists audit objectives for an audit type, a company and a study.
' Setting IdEstudio, IdEmpresa or IdTipoAuditoria first writes the value into the report parameter
' of the same name and then stores it in the backing field. When the engine requests data, the
' NeedDataSource handler reads those properties to pick a data-access query and binds the first
' result table. Shared functions supply localized captions, study, company and licence names, and
' a row-existence check for text boxes and callers.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Partial Public Class objetivosdeAuditoria
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()
        ' With DataSource left empty, the reporting engine raises NeedDataSource, where the data
        ' is actually loaded.
        Me.DataSource = Nothing
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so both end up holding the same
            ' value.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The name has to match a parameter defined on the report.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _idTipoAuditoria As Integer
    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' With no return type this yields Object, taken from the first row of the loaded study; an id
    ''' with no rows makes Item(0) fail.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim estudio As LogicaNegocio.DsEstudio
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicioEstudio.CargarEstudio(idEstudio)
        Return estudio.TblEstudio.Item(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Same pattern as the study lookup: the company service loads the data set, and the first
    ''' row's name is returned.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEmpresa As Integer)
        Dim empresa As LogicaNegocio.DsEmpresa
        Dim servicioempresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        empresa = servicioempresa.CargarEmpresa(idEmpresa)
        Return empresa.TblEmpresa.Item(0).nombreEmpresa
    End Function


    ''' <summary>
    ''' Captions are read from the Idioma resources, so they follow the resource culture in effect.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function


    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Returns the short form of the company-name caption.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Only type 2 gets the predefined-objectives title; for example 1 or 3 both get the general
    ''' title.
    ''' </summary>
    Public Shared Function ReporteobjetivosAuditoria(ByVal idTipoAuditoria As Integer) As String
        Dim nombreREporteObjetivos As String = ""
        'si es predefinida o ciclo de vida
        If (idTipoAuditoria = 2) Then
            nombreREporteObjetivos = My.Resources.Idioma.ReporteobjetivosdeAuditoriaPredefinidos
        Else
            nombreREporteObjetivos = My.Resources.Idioma.ReporteobjetivosdeAuditoria
        End If

        Return nombreREporteObjetivos
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function objetivoAuditoria() As String
        Return My.Resources.Idioma.objetivoAuditoria
    End Function
    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Protected Sub ObjetivosAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        'Bloque que contiene la configuración del reporte.

        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim DaoObjetivos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoObjetivosAuditoria
        Dim ObjetivosAuditoria As DataSet
        ' Type 2 with study 5 and company 7 calls ConsultarObjetivosAuditoria(2, 7, ""); type 2
        ' with study 0 uses the preselected-processes query for the company; any other type, such
        ' as 1, calls ConsultarObjetivosAuditoria(1, 0, "") with company 0.
        If Me.IdTipoAuditoria = 2 Then
            If Me.IdEstudio > 0 Then
                ObjetivosAuditoria = DaoObjetivos.ConsultarObjetivosAuditoria(Me.IdTipoAuditoria, Me.IdEmpresa, "")
            Else
                ObjetivosAuditoria = DaoObjetivos.ConsultarObjetivosAuditoriaProcesosPreseleccionados(Me.IdTipoAuditoria, Me.IdEmpresa)
            End If
        Else
            ObjetivosAuditoria = DaoObjetivos.ConsultarObjetivosAuditoria(Me.IdTipoAuditoria, 0, "")
        End If
        ' Merging into an empty table named "Table" copies the schema and rows, and the DataMember
        ' set next refers to that name.
        Dim DtsObjetivos As New DataTable("Table")
        DtsObjetivos.Merge(ObjetivosAuditoria.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = DtsObjetivos
    End Sub

    ''' <summary>
    ''' Unlike the report handler, type 2 here always uses the company query, whatever the study;
    ''' the Boolean result is returned as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal idTipoAuditoria As Integer)
        Dim DaoObjetivos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoObjetivosAuditoria
        Dim objetivos As DataSet

        If idTipoAuditoria = 2 Then
            objetivos = DaoObjetivos.ConsultarObjetivosAuditoria(idTipoAuditoria, IdEmpresa, "")
        Else
            objetivos = DaoObjetivos.ConsultarObjetivosAuditoria(idTipoAuditoria, 0, "")
        End If
        Dim dr As Boolean

        ' True as soon as the first result table has at least one row.
        If objetivos.Tables(0).Rows.Count > 0 Then
            dr = True
        Else
            dr = False
        End If

        Return dr
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Despite its name, this returns the Parametrizacion caption.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.Parametrizacion
    End Function


    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsResultado As DataSet
        ' The licence text is the Licencia caption, a space, then nombreEmpresa from the first row
        ' of the acquired-licence query.
        dsResultado = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & dsResultado.Tables.Item(0).Rows.Item(0).Item("nombreEmpresa")
    End Function


End Class
