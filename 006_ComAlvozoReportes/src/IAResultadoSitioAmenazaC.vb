' Builds a Telerik report of nonconformity counts for one study and site, together with localized
' captions and names of the company, the study and the license. Callers set the Id properties, and
' each setter copies its value into the report parameter of the same name before keeping it in a
' field. At render time, NeedDataSource reads those parameters back from the processing report,
' loads the counts through audDaoInformeAuditoria, and either binds them or hides the data
' sections. The shared functions need no instance: they return resource strings or look up names
' through LocalizadorServicios.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class IAResultadoSitioAmenazaC
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' These fields only echo what the setters receive; rendering reads the report parameters
    ''' instead.
    ''' </summary>
    Dim _idEmpresa As Integer
    Dim _idEstudio As Integer
    Dim _idEtapa As String
    Dim _idSitio As Integer
    Dim _idNivel As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            ' The parameter is written first, so if InicializarEmpresa throws, the field keeps its
            ' previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property

    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Public Property IdEtapa() As String
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
        Get
            Return _idEtapa
        End Get
    End Property

    Public Property IdSitio() As Integer
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitio = value
        End Set
        Get
            Return _idSitio
        End Get
    End Property

    Public Property IdNivel() As String
        Set(ByVal value As String)
            InicializarNivel(value)
            _idNivel = value
        End Set
        Get
            Return _idNivel
        End Get
    End Property

    ''' <summary>
    ''' Each helper writes one named entry of ReportParameters, and NeedDataSource later reads that
    ''' entry by the same name.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Protected Sub InicializarSitio(ByVal idSitio As Integer)
        ReportParameters("IdSitio").Value = idSitio
    End Sub

    Protected Sub InicializarNivel(ByVal IdNivel As String)
        ReportParameters("IdNivel").Value = IdNivel
    End Sub

    ''' <summary>
    ''' With no As clause the result is typed Object. Only the first row of TblEmpresa is read, and
    ''' an empty table makes index 0 throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim obtener As IConfiguracionEmpresa
        Dim empresa As DsEmpresa
        Dim nombre As String
        obtener = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        empresa = obtener.CargarEmpresa(IdEmpresa)
        nombre = (empresa.TblEmpresa(0).nombreEmpresa)
        Return nombre
    End Function

    ''' <summary>
    ''' Every caption function reads My.Resources.Idioma, so its text follows the resource culture
    ''' in effect when it is called.
    ''' </summary>
    Public Shared Function Pagina() As String
        Pagina = My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        NombreEmpresa = My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        NombreEstudio = My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Mirrors NombreEmpresaActual: it returns nombreEstudio from the first TblEstudio row and also
    ''' returns Object.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim obtener As ISistemaGestionRiesgosEtapaUno
        Dim obtenerestudio As DsEstudio
        Dim nombre As String
        obtener = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        obtenerestudio = obtener.CargarEstudio(IdEstudio)
        nombre = (obtenerestudio.TblEstudio(0).nombreEstudio)
        Return nombre
    End Function

    Public Shared Function Motivo() As String
        Motivo = My.Resources.Idioma.ReporteMotivoNoConformidad
    End Function

    Public Shared Function NoConformidad() As String
        NoConformidad = My.Resources.Idioma.NoConformidad
    End Function

    Public Shared Function Porcentaje() As String
        Porcentaje = My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function Cantidad() As String
        Cantidad = My.Resources.Idioma.Cantidad
    End Function

    Public Shared Function Total() As String
        Total = My.Resources.Idioma.Totales
    End Function

    ''' <summary>
    ''' Parameters come from the processing report, so the values used are those at render time, not
    ''' the fields.
    ''' </summary>
    Protected Sub IAResultadoSitioAmenazaC_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEstudio As String
        Dim idEmpresa As String
        Dim idEtapa As String
        Dim idSitio As String
        Dim datos As audDaoInformeAuditoria
        Dim ds As DataSet

        idEstudio = processingReport.Parameters("IdEstudio").ToString()
        idEmpresa = processingReport.Parameters("IdEmpresa").ToString()
        idEtapa = processingReport.Parameters("IdEtapa").ToString()
        idSitio = processingReport.Parameters("IdSitio").ToString()
        datos = New audDaoInformeAuditoria()
        ' The study id goes through CInt, so a non-numeric value throws here. The site id is
        ' passed on as its string form.
        ds = datos.CantidadNoConformidad(CInt(idEstudio), idSitio)
        ' The rows are merged into a new table named "Table" so that DataMember can select it by
        ' that name. For example, zero rows take the Else branch and hide both sections.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim table As New DataTable("Table")
            table.Merge(ds.Tables(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = table
            ' Both branches set both sections, so a report instance rendered again never keeps the
            ' visibility left by an earlier empty result.
            DetailSection1.Visible = True
            GroupFooterSection1.Visible = True
        Else
            DetailSection1.Visible = False
            GroupFooterSection1.Visible = False
        End If

    End Sub
    Public Shared Function Modulo() As String
        Modulo = My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        ModuloDato = My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function Auditoria() As String
        Auditoria = My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function FechaReporte() As String
        FechaReporte = My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Returns the localized license caption, one space, then nombreEmpresa from the first row that
    ''' LicenciaAdquirida returns. An empty result table makes Rows(0) throw.
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim conf As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim lic As DaoEmpresa = New DaoEmpresa()
        Dim ds As DataSet
        ds = lic.LicenciaAdquirida()
        Licencia = My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
