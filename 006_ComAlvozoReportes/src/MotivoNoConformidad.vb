' Produces a Telerik report of non-conformity reasons for one company and one study. Setting
' IdEmpresa or IdEstudio first writes the value into the report parameter of the same name and
' then stores it in its field. When the engine raises NeedDataSource, the handler reads both ids
' and queries the cuestionario DAO. It binds the first result table to the processing report. The
' shared functions return localized label text from the Idioma resources, look up company and
' study names through the service locator, and turn answer codes into verdict text.
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio

Partial Public Class MotivoNoConformidad
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    Private _idEstudio As Integer

    Public Sub New()
        InitializeComponent()
        ' Clearing DataSource makes the NeedDataSource handler the only place where rows are
        ' supplied.
        DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field, so the parameter and the property
            ' hold the same value once the setter finishes.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Overloads Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim srv As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = srv.CargarEmpresa(IdEmpresa)
        ' Only the first row is read. If no company matches the id, the table is empty and this
        ' index throws.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    Public Overloads Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Overloads Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Overloads Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Overloads Shared Function NombreEstudioCompleto() As String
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

    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Overloads Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim srv As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = srv.CargarEstudio(idEstudio)
        ' As with the company lookup, only the first study row is used.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Overloads Shared Function ReporteNoConformidad() As String
        Return My.Resources.Idioma.ReporteMotivoNoConformidad
    End Function

    Public Overloads Shared Function Respuesta() As String
        Return My.Resources.Idioma.RespuestaObtenida
    End Function
    Public Overloads Shared Function IdCifra() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Overloads Shared Function Cifra() As String
        Return My.Resources.Idioma.DatoVerificar
    End Function
    Public Overloads Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Overloads Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Overloads Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function
    Public Overloads Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    Public Overloads Shared Function NoConformidad() As String
        Return My.Resources.Idioma.NoConformidad
    End Function


    ''' <summary>
    ''' The codes are matched exactly. Any other code, such as "X", falls through every Case and
    ''' returns the empty string. For example, "CS" gives the ExcepcionLeve text.
    ''' </summary>
    Public Overloads Shared Function ValidaTexto(ByVal idRespuesta As String) As String
        Dim Resultado As String
        Resultado = ""
        Select Case idRespuesta
            Case "S"
                Resultado = My.Resources.Idioma.Satisfactorio
            Case "CS"
                Resultado = My.Resources.Idioma.ExcepcionLeve
            Case "SAV"
                Resultado = My.Resources.Idioma.ExcepcionSignificativa
            Case "N"
                Resultado = My.Resources.Idioma.NoSatisfactorio
        End Select
        Return Resultado
    End Function

    Private Sub MotivoNoConformidad_NeedDataSource(sender As Object, e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim dao As New audEtapaSiete.audDaoCuestionario
        ' The ids are read when the engine asks for data, so they must be set before rendering.
        Dim ds As DataSet = dao.ReporteMotivoNoConformidad(IdEmpresa, IdEstudio)

        ' The sender is the processing instance being rendered, so the data is attached to that
        ' instance and not to this report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim tabla As New DataTable("Table")

        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table", which the DataMember below refers to.
        tabla.Merge(ds.Tables(0))

        ' This name must match the table name given above for the binding to find its rows.
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla

    End Sub

    Public Overloads Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Overloads Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Overloads Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Overloads Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Overloads Shared Function Licencia() As String
        Dim srv As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida()
        ' The text is the Licencia label, a space, and nombreEmpresa from the first row returned
        ' by LicenciaAdquirida. An empty result makes Rows(0) throw.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
