' Builds a Telerik report of the areas chosen in stage six for one study. Setting IdEmpresa,
' IdEtapa or IdEstudio writes the value into the report parameter of the same name before storing
' it in the backing field. When the report needs data, the NeedDataSource handler queries the
' chosen areas for the current IdEstudio, copies them into a table named "Table" and binds that
' table to the report being processed. Shared functions return localized captions from resources,
' or look up company and study names through the service locator. ExisteInfo runs the same query,
' so a caller can check for rows before rendering.
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class SitioPruebaSeleccionadoE6
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only when no data source is set, so clearing it here makes
        ' the handler below supply the data on every render.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The parameter is written first, so if the parameter lookup throws, _idEmpresa keeps
            ' its previous value.
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEtapa As String
    Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal Value As String)
            InicializarEtapa(Value)
            _idEtapa = Value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' With no As clause the result is typed Object. If the company dataset has no rows, indexing
    ''' row 0 throws instead of returning Nothing.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim logicaEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa = logicaEmpresa.CargarEmpresa(IdEmpresa)

        Return dsEmpresa.TblEmpresa(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' These shared functions return resource strings, so the text follows the current UI culture.
    ''' </summary>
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

    Private _idEstudio As Integer
    Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            _idEstudio = Value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Reads the name from the first row of the loaded study. An unknown id with no rows throws on
    ''' the index.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim logicaSGR As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEst As LogicaNegocio.DsEstudio = logicaSGR.CargarEstudio(IdEstudio)

        Return dsEst.TblEstudio(0).nombreEstudio

    End Function


    Public Shared Function ReporteSitiosSeleccionados() As String
        Return My.Resources.Idioma.SitioSeleccionadoEtapa6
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

    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    Public Shared Function idRegional() As String
        Return My.Resources.Idioma.idRegional
    End Function

    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function

    ''' <summary>
    ''' The query uses whatever IdEstudio holds when rendering starts, so the property must be set
    ''' before the report is processed.
    ''' </summary>
    Private Sub SitioPruebaSeleccionado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dao As New audDaoAreasE6yE7
        Dim datosareas As DataSet = dao.ConsultarAreaEtapa6Elegidas(IdEstudio)
        ' Data is bound to the processing instance passed as sender rather than to Me. That
        ' instance is the one being rendered in this pass.
        Dim report = DirectCast(sender, Telerik.Reporting.Processing.Report)
        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table", which matches the DataMember set next.
        Dim table = New DataTable("Table")
        table.Merge(datosareas.Tables(0))
        report.DataMember = "Table"
        report.DataSource = table
    End Sub

    ''' <summary>
    ''' Runs the same query as the data handler. It yields True when the first table has at least
    ''' one row, boxed as Object because no return type is declared.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer)
        Dim dao As New audDaoAreasE6yE7
        Dim datosareas As DataSet = dao.ConsultarAreaEtapa6Elegidas(IdEstudio)
        Dim numero As Boolean
        If datosareas.Tables(0).Rows.Count > 0 Then
            numero = True
        Else
            numero = False
        End If
        Return numero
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
        Dim LogicaEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida
        ' Joins the licence caption, a space and nombreEmpresa from the first row of the licence
        ' data. An empty result table throws.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
