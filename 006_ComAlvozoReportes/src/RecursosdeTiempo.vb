' Telerik report that lists the stages of a company's study with their hours. The IdEstudio,
' IdEmpresa and IdTipoAuditoria setters each copy the value into the report parameter of the same
' name and then store it in a backing field. When the report needs data, NeedDataSource asks the
' data layer for the stages of the set company and study and binds the result as a table named
' "Table". Shared functions return localized captions from resources, the company and study names
' for a study, and a license line.
Imports Telerik.Reporting
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgosEtapaDos
Imports Com.Alvozo.LogicaNegocio

Partial Public Class RecursosdeTiempo
    Inherits Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource when the report is processed,
        ' which is where the data gets loaded.
        Me.DataSource = Nothing
    End Sub

#Region "IdEstudio"
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal newValue As Integer)
            ' The report parameter is written before the field is stored, so the setter depends on
            ' the report defining a parameter named IdEstudio.
            Me.InicializarEstudio(newValue)
            Me._idEstudio = newValue
        End Set
    End Property

    Private _idEstudio As Integer

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)

        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

#End Region

#Region "IdEmpresa"
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal newValue As Integer)
            ' Same pattern as IdEstudio: the parameter named IdEmpresa is set first, then the
            ' field that NeedDataSource reads.
            Me.InicializarEmpresa(newValue)
            Me._idEmpresa = newValue
        End Set
    End Property

    Private _idEmpresa As Integer

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

#End Region

#Region "IdTipoAuditoria"
    Public Property IdTipoAuditoria() As Integer
        Get
            Return Me._idTipoAuditoria
        End Get
        Set(ByVal newValue As Integer)
            ' The value only goes into the IdTipoAuditoria report parameter and the field;
            ' NeedDataSource does not pass it to the stage query.
            Me.InicializarTipoAuditoria(newValue)
            Me._idTipoAuditoria = newValue
        End Set
    End Property

    Private _idTipoAuditoria As Integer

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)

        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

#End Region

#Region " obtenerNombreEmpresa "
    ' esta funcion devuelve el nombre de la empresa asociada al estudio
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim ServicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        'cargar información del estudio
        dsEstudio = ServicioEtapaUno.CargarEstudio(idEstudio)
        ' Only the first row of TblEstudio is read, so a study ID that loads no rows makes Item(0)
        ' fail instead of returning an empty name; the function has no As clause, so it returns
        ' Object.
        Return dsEstudio.TblEstudio.Item(0).nombreEmpresa
    End Function
#End Region

#Region " obtenerNombreEstudio "
    ' esta funcion devuelve el nombre del estudio
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim ServicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        'cargar información del estudio
        dsEstudio = ServicioEtapaUno.CargarEstudio(idEstudio)
        ' Same lookup as obtenerNombreEmpresa, reading nombreEstudio from the first loaded row.
        Return dsEstudio.TblEstudio.Item(0).nombreEstudio
    End Function
#End Region

#Region "Traducciones"

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function HorasEstimadas() As String
        Return My.Resources.Idioma.HorasReq
    End Function

    Public Shared Function TotalHoras() As String
        Return My.Resources.Idioma.TotalHoras
    End Function

    Public Shared Function Etapa() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcionEtapa() As String
        Return My.Resources.Idioma.etapa
    End Function

    Public Shared Function porcentaje() As String
        Return My.Resources.Idioma.PorcentajeHoras
    End Function

    Public Shared Function Horas() As String
        Return My.Resources.Idioma.Horas
    End Function

    Public Shared Function ReporteRecursosTiempoGeneral() As String
        Return My.Resources.Idioma.ReporteRecursosTiempoGeneral
    End Function

#End Region

    Private Sub RecursosTiempo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, and the data must be bound on that
        ' instance, not on Me.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)

        Dim recursosTiempoDao As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo()

        ' The company ID is passed first and the study ID second, taken from the properties set
        ' before rendering.
        Dim dsRecurso As DataSet = recursosTiempoDao.ConsultarEtapas(IdEmpresa, IdEstudio)
        Dim dt As DataTable = New DataTable("Table")
        ' Merging the first result table into a new table named "Table" makes the table name match
        ' the DataMember set below, whatever the source table was called; any further tables in
        ' the result are ignored.
        dt.Merge(dsRecurso.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt


    End Sub

#Region "Traducciones"
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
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

#End Region

    Public Shared Function Licencia() As String
        Dim servEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida()
        ' Assigning to the function name sets the return value: the Licencia caption, a space,
        ' then nombreEmpresa from the first row returned by LicenciaAdquirida.
        Licencia = My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
End Class
