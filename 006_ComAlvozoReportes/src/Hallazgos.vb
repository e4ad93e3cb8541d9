' Telerik report that lists the audit findings of one stage and study, each with its
' recommendations numbered inside one text field. The hosting application sets the id properties,
' and each setter writes the matching report parameter and keeps a copy in a field. When the
' report needs data, the NeedDataSource handler reads the stage and study ids, loads the findings,
' and appends each finding's recommendations to its row. It then binds a copy named "Table".
' Shared functions return captions from the Idioma resources or look up names by id through the
' service locator or data-access objects.
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Partial Public Class Hallazgos
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource, so the findings are loaded only
        ' in Hallazgos_NeedDataSource.
        Me.DataSource = Nothing
    End Sub

    'Parameter values set from a hosting application.

    ' hace la misma función que un Set
    Private _idEtapa As String

    ''' <summary>
    ''' The setter writes the report parameter before the field. The getter returns the field, and
    ''' the NeedDataSource handler reads the field, not the parameter.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return Me._idEtapa
        End Get
        Set(ByVal value As String)
            Me.InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' The string key must match the name of a parameter of this report.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ' hace la misma función que un Set
    Private _idHallazgo As Int32

    Public Property IdHallazgo() As Int32
        Get
            Return Me._idHallazgo
        End Get
        Set(ByVal value As Int32)
            Me.InicializarHallazgo(value)
            Me._idHallazgo = value
        End Set
    End Property

    Protected Sub InicializarHallazgo(ByVal IdHallazgo As Int32)
        Me.ReportParameters("IdHallazgo").Value = IdHallazgo
    End Sub

    ' hace la misma función que un Set
    Private _idEstudio As Int32

    Public Property IdEstudio() As Int32
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Int32)
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ' hace la misma función que un Set
    Private _idEmpresa As Int32

    Public Property IdEmpresa() As Int32
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Int32)
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Returns Object because there is no As clause. It reads the first row of the loaded study, so
    ''' an id with no study leaves TblEstudio empty and Item(0) throws.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Int32)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEstudio
    End Function

    ''' <summary>
    ''' The argument is a study id. The company name comes from the same study row, so calling this
    ''' and obtenerNombreEstudio loads the study twice.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Int32)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio.Item(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String

        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Auditoria() As String

        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Returns the NombreEmpresaShort resource caption, not a name read from data.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String

        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function Hallazgos() As String

        Return My.Resources.Idioma.Hallazgos
    End Function

    Public Shared Function Impacto() As String

        Return My.Resources.Idioma.Impacto
    End Function

    Public Shared Function Recomendaciones() As String

        Return My.Resources.Idioma.Recomendaciones
    End Function

    Public Shared Function Criticidad() As String

        Return My.Resources.Idioma.Criticidad
    End Function

    Public Shared Function escenario() As String

        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function CausasHallazgos() As String

        Return My.Resources.Idioma.CausasHallazgo
    End Function

    ''' <summary>
    ''' The caption comes from the ReporteHallazgosResumido resource entry.
    ''' </summary>
    Public Shared Function ReporteHallazgosdeAuditoria() As String

        Return My.Resources.Idioma.ReporteHallazgosResumido
    End Function

    Public Shared Function id() As String

        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function NoInformacion() As String

        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' An idPrioridad of zero or less skips the query and returns an empty string. For example, 0
    ''' gives "", while 3 returns the first row's descripcion for priority 3.
    ''' </summary>
    Public Shared Function CriticidadHallazgo(ByVal idPrioridad As Integer)
        Dim daoHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim ds As DataSet
        Dim tipoImpacto As String

        If idPrioridad > 0 Then
            ds = daoHallazgos.ConsultarPrioridadCalificacionImpacto(idPrioridad)

            tipoImpacto = ds.Tables(0).Rows(0)("descripcion")

        Else
            tipoImpacto = ""
        End If
        Return tipoImpacto
    End Function

    ''' <summary>
    ''' There is no guard on the id here, unlike CriticidadHallazgo, so every call queries and reads
    ''' row 0.
    ''' </summary>
    Public Shared Function NombreEscenario(ByVal idEscenario As Integer)
        Dim daoEscenario As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoEscenario
        Dim ds As DsEscenario
        ds = daoEscenario.ConsultarEscenarioPoridEscenario(idEscenario)
        Return ds.TblEscenario.Item(0).descripcionlista

    End Function

    Protected Sub Hallazgos_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Data is bound on the processing instance passed as sender, so the report definition
        ' keeps DataSource as Nothing for later runs.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim daoHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim daoRecomendacionesHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dtHallazgos As DataTable
        Dim dsHallazgos, dsRecomendacionesHallazgos As DataSet
        Dim idEtapaStr As String
        Dim i As Int32
        Dim ROW, rowRec As DataRow

        idEtapaStr = IdEtapa
        ' Only the stage and the study vary, and the remaining filter arguments are fixed
        ' literals.
        dsHallazgos = daoHallazgos.ConsultarDatosHallazgos(idEtapaStr, IdEstudio, "", "", "", "", "S", "")

        For Each ROW In dsHallazgos.Tables(0).Rows()
            ' Each finding row triggers its own recommendation query, keyed by that row's
            ' idHallazgo.
            dsRecomendacionesHallazgos = daoRecomendacionesHallazgos.ConsultarrecomendacionesHallazgos(ROW("idHallazgo"), "")

            ' Numbering restarts at 1 for every finding.
            i = 1
            For Each rowRec In dsRecomendacionesHallazgos.Tables(0).Rows
                ' Given existing text "A" and details "x" and "y", the field becomes "A", CRLF,
                ' "1) x", CRLF, "2) y". The edit happens in place on dsHallazgos before it is
                ' copied.
                ROW("recomendaciones") = ROW("recomendaciones") & vbCrLf & i & ") " & rowRec("detalle")
                i = i + 1
            Next
        Next


        ' actualizar el recomendaciones por cada hallazgo......

        dtHallazgos = New DataTable("Table")
        ' Merge copies schema and rows into the new table, whose name "Table" must equal the
        ' DataMember set next.
        dtHallazgos.Merge(dsHallazgos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtHallazgos
    End Sub

    Public Shared Function Modulo() As String

        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Returns the ModuloAuditoria entry, which is the value shown beside the Modulo caption.
    ''' </summary>
    Public Shared Function ModuloDato() As String

        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String

        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa
        servicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresaDao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim datos As DataSet = empresaDao.LicenciaAdquirida()
        ' The license caption and a space are joined to nombreEmpresa from the first row that
        ' LicenciaAdquirida returns.
        Return (My.Resources.Idioma.Licencia & " ") & datos.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
