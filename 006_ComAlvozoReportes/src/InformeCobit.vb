' Builds a Telerik report of audit criteria for one company and one study, and offers shared
' helpers that return names and localized captions. Setting IdEmpresa or IdEstudio writes the
' value into the report parameter of the same name and also stores it in a field. When the report
' is processed, NeedDataSource reads both fields, loads the audit data and binds it under the
' member "Table".
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.LogicaNegocio

Partial Public Class InformeCobit

    Sub New()
        InitializeComponent()
        ' With no data source, Telerik raises NeedDataSource at processing time, so the data is
        ' loaded only after the identifiers are set.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' Each assignment also overwrites the "IdEmpresa" report parameter, so the parameter
            ' and the field stay equal.
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property
    Private _idEmpresa As Integer

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            _idEstudio = Value
        End Set
    End Property
    Private _idEstudio As Integer

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As String
        Dim configEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        Dim ds As DsEmpresa
        configEmpresa = LocalizadorServicios.ObtenerServicio( _
        		LocalizadorServicios.ConfiguracionEmpresa)
        ds = configEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first row is read, so this needs at least one company row for the identifier.
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function


    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As String
        Dim sgrService As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim ds As DsEstudio
        sgrService = LocalizadorServicios.ObtenerServicio( _
        		LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = sgrService.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Private Sub Informe_NeedDataSource(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles MyBase.NeedDataSource

        ' The binding goes on the processing instance passed as sender, not on this definition.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim daoCriterios As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        ' The study identifier is passed as text: study 7 becomes "7".
        Dim ds As DataSet = daoCriterios.InformeAuditoria(IdEmpresa, CStr(IdEstudio))
        Dim dtInforme As New DataTable("Table")

        ' Merging copies the first result table's columns and rows into a table named "Table",
        ' whatever the source table was called, so it matches the DataMember set below.
        dtInforme.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtInforme

    End Sub
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Reporte() As String
        ' Returns the ConclusionSatisfaccion resource, not one named after the method.
        Return My.Resources.Idioma.ConclusionSatisfaccion
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function Caracteristica() As String
        Return My.Resources.Idioma.Caracteristica
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function Conclusion() As String
        Return My.Resources.Idioma.Conclusion
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String

        Dim configEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        configEmpresa = LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoconf As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim ds As DataSet = daoconf.LicenciaAdquirida()
        ' Joins the licence label, a space and the nombreEmpresa value from the first row of the
        ' first table.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
