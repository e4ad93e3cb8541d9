' Builds a Telerik sub-report of an audit design and test execution plan, filtered by study, stage
' and selected audit technique. Callers set the IdEmpresa, IdEstudio,
' IdTecnicaAuditoriaSeleccionada and IdEtapa properties, and each one writes its value into a
' report parameter of the same name. At processing time the NeedDataSource handler reads those
' parameters back, queries the plan rows, fills the executed-by and reviewed-by text boxes and
' binds the rows as the data source. The many shared functions return localized captions from the
' Idioma resources, or look up company, study, user and licence names through the service locator
' and data access objects.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting.Processing
Public Class SubReporteDisenoyPlanEjecucion
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' These backing fields only echo what the setters also push into the report parameters; the
    ''' data handler reads the parameters, not these fields.
    ''' </summary>
    Dim _idEmpresa As Integer
    Dim _idEstudio As Integer
    Dim _idTecnicaAuditoriaSeleccionada As Integer
    Dim _idEtapa As String

    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty makes Telerik raise NeedDataSource when the report is
        ' processed, so data is loaded on each run from the current parameter values.
        DataSource = Nothing
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is written before the field, so if the report definition has no
            ' "IdEmpresa" parameter the call throws and the field keeps its old value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object. It reads only the first row of
    ''' TblEmpresa, so a company id that yields no rows raises an exception.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim servicioConf As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa = servicioConf.CargarEmpresa(IdEmpresa)
        Return DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' These caption functions read My.Resources.Idioma, so the text follows the resource culture
    ''' in effect when the report renders.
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
        Set(value As Integer)
            ' Same ordering as the other setters: the report parameter is set first, then the
            ' field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdTecnicaAuditoriaSeleccionada() As Integer
        Get
            Return _idTecnicaAuditoriaSeleccionada
        End Get
        Set(value As Integer)
            InicializarTecnica(value)
            _idTecnicaAuditoriaSeleccionada = value
        End Set
    End Property

    Protected Sub InicializarTecnica(IdTecnicaAuditoriaSeleccionada As Integer)
        Me.ReportParameters("IdTecnicaAuditoriaSeleccionada").Value = IdTecnicaAuditoriaSeleccionada
    End Sub
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    'Esta funcion me retorna el nombre del estudio que ha seleccionado el usario
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim servicioEvaluacion As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim DsEstudio As DsEstudio = servicioEvaluacion.CargarEstudio(IdEstudio)
        Return DsEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

    ''' <summary>
    ''' Joins the first name and surname from the first user row with a hyphen, so names "A" and "B"
    ''' give "A-B". An unknown id with no rows throws.
    ''' </summary>
    Public Shared Function Ejecutadopor(IdUsuario As Integer)
        Dim DaoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsUsuario As System.Data.DataSet = DaoUsuario.ConsultarUsuarioPorId(IdUsuario)
        Return dsUsuario.Tables(0).Rows(0).Item("nombreusuario") & "-" & dsUsuario.Tables(0).Rows(0).Item("apellidoUsuario")
    End Function
    ''' <summary>
    ''' Same lookup and format as Ejecutadopor. It is overloaded by the parameterless Revisadopor,
    ''' which returns a caption instead.
    ''' </summary>
    Public Shared Function Revisadopor(IdUsuario As Integer)
        Dim DaoUsuario As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsUsuario As System.Data.DataSet = DaoUsuario.ConsultarUsuarioPorId(IdUsuario)
        Return dsUsuario.Tables(0).Rows(0).Item("nombreusuario") & "-" & dsUsuario.Tables(0).Rows(0).Item("apellidoUsuario")
    End Function
    Private Sub SubReporteDisenoyPlanEjecucion_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance, whose Parameters hold the values resolved for
        ' this run. Setting DataSource on it rather than on Me binds data to this run only.
        Dim processingReport As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        ' The parameter is turned into text and then implicitly converted to Integer, so a
        ' non-numeric value throws here.
        Dim IdTecnica As Integer = processingReport.Parameters("IdTecnicaAuditoriaSeleccionada").ToString
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim dao As New audDaoDisenoyPlanEjecutaPCyPS
        Dim ds As System.Data.DataSet = dao.ReporteDisenoyPlanEjecucionPruebas(IdEtapa, IdEstudio, IdTecnica, "")
        ' Each row with an id overwrites the text boxes, so when there are several rows the last
        ' non-null auditor and reviewer win. If no row has one, the boxes keep their designer
        ' values.
        For Each fila As DataRow In ds.Tables(0).Rows
            If Not IsDBNull(fila.Item("idAuditor")) Then
                Me.TxtEjecutadopor.Value = Ejecutadopor(fila.Item("idAuditor"))
            End If
            If Not IsDBNull(fila.Item("Revisadopor")) Then
                ' The reviewer id is resolved with Ejecutadopor, which produces the same
                ' "first-last" format as Revisadopor(IdUsuario).
                Me.TxtRevisadopor.Value = Ejecutadopor(fila.Item("Revisadopor"))
            End If
        Next
        ' Merging into a new table named "Table" copies the query's schema and rows under a fixed
        ' name. That name matches the DataMember set next, whatever the query's own table is
        ' called.
        Dim newTable = New DataTable("Table")
        newTable.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = newTable
    End Sub

    Public Shared Function ProcedimientoEmplear() As String
        Return My.Resources.Idioma.ProcedimientoEmplear
    End Function

    Public Shared Function HerramientasSoftware() As String
        Return My.Resources.Idioma.HerramientasSoftware
    End Function
    Public Shared Function InfoReq() As String
        Return My.Resources.Idioma.InfoReq
    End Function
    Public Shared Function HardwareReq() As String
        Return My.Resources.Idioma.HardwareReq
    End Function
    Public Shared Function PersonalAuditado() As String
        Return My.Resources.Idioma.PersonalAuditado
    End Function
    Public Shared Function OtrosRecursosreq() As String
        Return My.Resources.Idioma.OtrosRecursosreq
    End Function
    Public Shared Function elaboradopor() As String
        Return My.Resources.Idioma.Ejecutadopor
    End Function
    ''' <summary>
    ''' This parameterless overload returns the caption; calls that pass a user id resolve to the
    ''' lookup version instead.
    ''' </summary>
    Public Shared Function Revisadopor() As String
        Return My.Resources.Idioma.revisadopor
    End Function
    Public Shared Function Fechainicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function
    Public Shared Function fechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function
    Public Shared Function HorasEstimadas() As String
        Return My.Resources.Idioma.horasestimadas
    End Function
    Public Shared Function Licencia() As String
        Dim servConf As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' Takes the company name from the first row of the acquired-licence dataset and appends it
        ' to the localized Licencia text after a space.
        Dim dsEmpresa As System.Data.DataSet = daoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
