' Supplies a Telerik report of the characteristics selected for one company's study, along with
' shared functions the layout calls for localized captions and for company, study and license
' names. Setting IdEmpresa or IdEstudio writes the value into the matching report parameter and
' then stores it in a field. During processing, the NeedDataSource handler reads both fields to
' query the data layer, so they must be set before rendering. The name lookups load a data set
' through the service locator or a data access object and read its first row.
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class CaracteristicaSeleccionada

    Sub New()
        ' This call is required by the report designer.
        InitializeComponent()
        ' With no data source set, processing raises NeedDataSource, and the handler below
        ' supplies the rows.
        MyBase.DataSource = Nothing
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field, so both hold the same company id
            ' once the setter returns.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' Settings report parameter value from the hosted mode
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Same order as IdEmpresa: parameter first, then the backing field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' Settings report parameter value from the hosted mode
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Funcion que sirve para obtener el nombre del Estudio
    ''' </summary>
    ''' <param name="IdEstudio">IdEstudio:identificador del estudio.</param>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As String
        Dim sisGRiegosEtapaUno As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio
        sisGRiegosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = sisGRiegosEtapaUno.CargarEstudio(IdEstudio)
        ' Reads the first row of the study table. If no study matches the id, the table is empty
        ' and indexing row 0 throws.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Funcion que sirve para obtener el nombre de la Empresa
    ''' </summary>
    ''' <param name="IdEmpresa">IdEmpresa:identificador de la empresa.</param>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As String
        Dim configuracionEmpresa As IConfiguracionEmpresa
        Dim dsEmpresa As DsEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        dsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        ' The same first-row rule applies here: an unknown company id leaves no row, and the
        ' lookup throws.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Funcion que sirve para obtener el nombre de la auditoria
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function


    Private Sub CaracteristicaInformacion_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Data is bound to the processing instance passed as sender, not to this definition
        ' object.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim daoCriterio As New audDaoCriterioCobit
        ' For example, IdEmpresa 3 and IdEstudio 7 fetch the characteristics chosen for study 7 of
        ' company 3, with an empty string as the third argument.
        Dim myDataSet As DataSet = daoCriterio.ConsultarCaracteristicaSeleccionada(IdEmpresa, IdEstudio, "")
        Dim newdt = New DataTable("Table")

        ' Merge copies the first result table's schema and rows into a table named "Table", which
        ' is the name DataMember selects next.
        newdt.Merge(myDataSet.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = newdt


    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina

    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function ReporteCaracteristica() As String
        Return My.Resources.Idioma.CaracteristicaInformacion
    End Function
    Public Shared Function Caracteristica() As String
        Return My.Resources.Idioma.CaracteristicaSeleccionada
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim cfgEmpresaServicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dt As DataSet = dao.LicenciaAdquirida()

        ' Joins the localized license caption, a space and the nombreEmpresa column of the first
        ' license row.
        Return My.Resources.Idioma.Licencia & " " & dt.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
