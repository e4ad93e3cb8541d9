' Telerik report listing the sites selected in stage five for one study. The setters for company,
' stage and study write each value into the report parameter of the same name before storing it in
' the backing field. Shared functions return localized label text from the resources, or look up
' company, study and licence names through data services. At render time the NeedDataSource
' handler queries rows for the current IdEstudio and binds the first result table, and ExisteInfo
' runs the same query so a caller can learn whether any rows exist.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class SitioPruebaSeleccionadoE5
    Inherits Telerik.Reporting.Report
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' With no data source assigned, Telerik raises NeedDataSource while processing, so data is
        ' loaded only when the report is rendered.
        Me.DataSource = Nothing
    End Sub

    Dim _idEmpresa As Int32
    Public Property IdEmpresa() As Int32
        Get
            Return _idEmpresa
        End Get
        Set(ByVal IdEmpresa As Int32)
            ' The parameter is written first; if that lookup throws, the backing field keeps its
            ' previous value.
            Me.InicializarEmpresa(IdEmpresa)
            _idEmpresa = IdEmpresa
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Dim _idEtapa As Int32
    Public Property IdEtapa() As Int32
        Get
            Return _idEtapa
        End Get
        Set(ByVal IdEtapa As Int32)
            Me.InicializarEtapa(IdEtapa)
            _idEtapa = IdEtapa
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As Int32)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    ''' <summary>
    ''' Reads the name from the first row of the loaded company table; an id that loads no row makes
    ''' the index fail instead of returning an empty name.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        Dim ConEmp As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = ConEmp.CargarEmpresa(IdEmpresa)
        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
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

    Dim _idEstudio As Int32
    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get
        Set(ByVal IdEstudio As Int32)
            Me.InicializarEstudio(IdEstudio)
            _idEstudio = IdEstudio
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub


    ''' <summary>
    ''' Same pattern as NombreEmpresaActual: the first row of the study table supplies the name, so
    ''' an unknown id fails at the index.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Int32) As Object
        Dim ConEst As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = ConEst.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteSitiosSeleccionados() As String
        Return My.Resources.Idioma.SitioSeleccionadoEtapa5
    End Function

    Public Shared Function IdArea() As String
        Return My.Resources.Idioma.IdArea
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function IdOficina() As String
        Return My.Resources.Idioma.IdOficina
    End Function

    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    Public Shared Function IdSitio() As String
        Return My.Resources.Idioma.idSitio
    End Function

    Public Shared Function IdRegional() As String
        Return My.Resources.Idioma.idRegional
    End Function

    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function

    ''' <summary>
    ''' Uses the IdEstudio field set through the property, not the report parameter value, so
    ''' IdEstudio must be set before rendering.
    ''' </summary>
    Private Sub SitioPruebaSeleccionado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dao As New audDaoAreasE6yE7

        Dim ds As DataSet = dao.ReportarAreaEtapa5(IdEstudio)

        ' Binding to the processing instance in sender affects only this rendering, not the report
        ' definition held in Me.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Merging into a new table named "Table" copies the query's schema and rows under a fixed
        ' name, which the DataMember below then refers to.
        Dim dtSitio As New DataTable("Table")
        dtSitio.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtSitio
    End Sub

    ''' <summary>
    ''' Runs the full stage-five query only to count rows; with no As clause the Boolean result is
    ''' returned as Object.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Int32)
        Dim dao As New audDaoAreasE6yE7

        Dim ds As DataSet = dao.ReportarAreaEtapa5(IdEstudio)

        Dim valor As Boolean

        ' Only the first table is checked, so rows in any other returned table do not count.
        If ds.Tables(0).Rows.Count > 0 Then
            valor = True
        Else
            valor = False
        End If

        Return valor

    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim ConEmp As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ConfiguracionEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' The licence text appends the nombreEmpresa column of the first licence row, for example
        ' the licence label, a space, then that name; an empty table makes Rows(0) fail.
        Dim ds As DataSet = ConfiguracionEmpresa.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
