''' <summary>
''' Telerik sub-report that lists the sites selected for compliance testing in one study and stage.
''' Callers set IdEmpresa, IdEtapa and IdEstudio, and each setter copies its value into the report
''' parameter of the same name. The NeedDataSource handler later reads IdEstudio and IdEtapa back
''' from those parameters, queries the sites through DaoSitio and binds the first table returned.
''' The shared functions supply localized captions from the Idioma resources, plus company, study
''' and license names looked up through the business-logic service locator.
''' </summary>
Public Class SubreporteSitioPruebasCumplimiento

    Private _idEmpresa As Integer
    Private _idEtapa As String
    Private _idEstudio As Integer

    Public Sub New()
        MyBase.New()
        'La llamada de inicio es exigida por el diseñador de Windows Forms.
        InitializeComponent()
        'asginar una fuente de datos vacia para remover el datasource del diseñador
        Me.DataSource = Nothing
    End Sub

    '************************************************************
    ''Metodo para Busqueda Dinamica
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' Resolves the company configuration service, loads the company by id and returns the name
        ' from the first row, so the id must match at least one company row.
        Dim cnf As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As LogicaNegocio.DsEmpresa = cnf.CargarEmpresa(IdEmpresa)
        Return (ds.TblEmpresa(0).nombreEmpresa)
    End Function

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so the value reaches the report even
            ' though the getter only reads the field; this needs a report parameter named
            ' IdEmpresa.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    '**************************************************************
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' IdEtapa is read back later by the NeedDataSource handler as the stage filter.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function


    '**************************************************************

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function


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
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim srEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        srEstudio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' Same lookup shape as NombreEmpresaActual but through the stage-one risk management
        ' service; the id must match at least one study row.
        Dim dsEstudio As LogicaNegocio.DsEstudio = srEstudio.CargarEstudio(IdEstudio)
        Return (dsEstudio.TblEstudio(0).nombreEstudio)
    End Function

    Public Shared Function ReporteSitiosSeleccionados() As String
        Return My.Resources.Idioma.SitiosSeleccionados
    End Function

    Public Shared Function IdSitio() As String
        Return My.Resources.Idioma.idSitio
    End Function

    Public Shared Function IdArea() As String
        Return My.Resources.Idioma.IdArea
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function idOficina() As String
        Return My.Resources.Idioma.IdOficina
    End Function

    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.SitiosObjetoPruebas
    End Function

    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    Public Shared Function idRegional() As String
        Return My.Resources.Idioma.idRegional
    End Function

    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function

    Private Sub SubreporteSitioPruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Values set through the properties arrive here through the processing instance passed as
        ' sender. Telerik raises this event only while DataSource is empty, which is why the
        ' constructor clears it.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString

        Dim oSitio As New AccesoDatosImpl.audEjecutarAuditoria.DaoSitio
        ' Queries by study and stage with an empty third argument; only the first table of the
        ' result is used.
        Dim dsSitios As DataSet = oSitio.ConsultarSitio(IdEstudio, IdEtapa, "")
        Dim TableName As String = "Table"
        Dim dtDatos As New DataTable(TableName)

        ' Merge copies schema and rows into the new table named "Table", and DataMember must match
        ' that name so the report fields resolve against it.
        dtDatos.Merge(dsSitios.Tables(0))
        processingReport.DataMember = TableName
        processingReport.DataSource = dtDatos
    End Sub

    Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim cnf As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim oEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa = oEmpresa.LicenciaAdquirida
        ' Joins the localized license label, one space, and nombreEmpresa from the first row
        ' returned by LicenciaAdquirida, so label L and name N give "L N".
        Return (My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa"))
    End Function
End Class
