' Defines a Telerik report that lists the audit techniques selected for one company, study and
' stage, and supplies the labels it shows. Setting IdEstudio, IdEmpresa and IdEtapa writes each
' value both to a backing field and to the report parameter of the same name. Set them before the
' report is processed, because the NeedDataSource handler reads the fields to choose its query.
' The shared functions give the report its localized texts and the study, company and licence
' names. ExisteInfo runs the same stage-based query, so a caller can check for rows before
' rendering.
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class DisennoyPlanEjecucionPruebasCumplimiento

    Public Sub New()
        InitializeComponent()
        ' With no DataSource set on the definition, Telerik raises NeedDataSource at processing
        ' time, and the handler below binds the data there.
        Me.DataSource = Nothing
    End Sub

#Region "Propiedades"
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated first, so report expressions see the same value that
            ' NeedDataSource later reads from the field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Dim _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' The function has no As clause, so it returns Object. It takes the name from the first row of
    ''' TblEstudio, and an empty table makes Item(0) throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim serv = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim estudio = serv.CargarEstudio(idEstudio)
        Return estudio.TblEstudio.Item(0).nombreEstudio
    End Function

    ''' <summary>
    ''' The company name is read from the study record, so this takes a study id rather than a
    ''' company id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim serv = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim estudio = serv.CargarEstudio(idEstudio)
        Return estudio.TblEstudio.Item(0).nombreEmpresa
    End Function

#Region "Funciones sobre los labels e idioma"
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function FechaConsumo() As String
        Return My.Resources.Idioma.fechaconsumo
    End Function

    Public Shared Function precioUnitario() As String
        Return My.Resources.Idioma.preciounidad
    End Function

    Public Shared Function cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function

    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function

    Public Shared Function control() As String
        Return My.Resources.Idioma.Control
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteDisenoPruebasCumplimiento() As String
        Return My.Resources.Idioma.ReporteDisenoPruebasCumplimiento
    End Function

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

    Public Shared Function Licencia() As String
        Dim servConfiguracion As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim serv As DaoEmpresa
        serv = New DaoEmpresa()
        ' The text is the localized licence label, a space, and nombreEmpresa from the first row
        ' of the first table that LicenciaAdquirida returns.
        Dim ds As DataSet = serv.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region
#End Region

#Region "Funciones Privadas"
    ''' <summary>
    ''' Only the two stage codes below produce data. Any other IdEtapa leaves the processing report
    ''' without a data source, so it renders no detail rows.
    ''' </summary>
    Private Sub DisennoyPlanEjecucionPruebasCumplimiento_NeedDataSource(sender As Object, e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim daoTecnicaAud As New DaoTecnicaAuditoria
        Dim ds As DataSet

        ' The two branches differ only in the flag passed to the query, "C" for 040406 and "S" for
        ' 040407. Company, study, stage and an empty last argument are the same in both.
        If Me.IdEtapa = "040406" Then
            ds = daoTecnicaAud.ConsultarTecnicaSeleccionada(Me.IdEmpresa, Me.IdEstudio, "C", Me.IdEtapa, "")

            ' The data is assigned to the processing instance passed as sender, not to the
            ' definition, so the binding lasts only for this rendering.
            Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

            Dim data As New DataTable("Table")
            ' Merging into a new table named "Table" gives it a fixed name, so DataMember matches
            ' whatever name the DAO gave its first table.
            data.Merge(ds.Tables(0))

            processingReport.DataMember = "Table"
            processingReport.DataSource = data

        ElseIf Me.IdEtapa = "040407" Then
            ds = daoTecnicaAud.ConsultarTecnicaSeleccionada(Me.IdEmpresa, Me.IdEstudio, "S", Me.IdEtapa, "")

            Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

            Dim data As New DataTable("Table")
            data.Merge(ds.Tables(0))

            processingReport.DataMember = "Table"
            processingReport.DataSource = data
        End If

    End Sub

    ''' <summary>
    ''' This mirrors the stage selection in NeedDataSource. Any other stage code leaves ds as the
    ''' empty new DataSet, so Tables.Count is 0 and the result is False. The function has no As
    ''' clause, so it returns the Boolean as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim daoTecnicaAud As New DaoTecnicaAuditoria
        Dim ds As New DataSet
        Dim existe As Boolean

        If IdEtapa = "040406" Then
            ds = daoTecnicaAud.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "C", IdEtapa, "")
        ElseIf IdEtapa = "040407" Then
            ds = daoTecnicaAud.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "S", IdEtapa, "")
        End If

        ' AndAlso stops before Tables(0) is read when the DataSet has no tables.
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            existe = True
        Else
            existe = False
        End If
        Return existe
    End Function


#End Region

End Class
