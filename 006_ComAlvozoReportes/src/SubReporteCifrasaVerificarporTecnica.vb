' Subreport that lists the figures to verify for one selected audit technique within a company and
' study. The IdEmpresa, IdEstudio and IdTecnicaAuditoriaSeleccionada setters copy their values
' into report parameters of the same names. At render time the NeedDataSource handler reads those
' parameters back, queries audCifra and binds the first result table. The shared functions supply
' localized captions from the Idioma resources, plus company, study and license names looked up by
' id.
Partial Public Class SubReporteCifrasaVerificarporTecnica

#Region "propiedades"

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field because the data handler reads the report
            ' parameter, not this field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
#End Region

#Region "Metodos"

    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource empty makes Telerik raise NeedDataSource, which supplies the data at
        ' render time.
        Me.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Assumes the report defines a parameter named IdEmpresa; the lookup is by that exact name.
    ''' </summary>
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' No return type is declared, so the name comes back as Object. It is taken from row 0 of
    ''' TblEmpresa, so the company must load at least one row.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)

        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim DaoEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        Return (DaoEmpresa.TblEmpresa(0).nombreEmpresa)
    End Function

    Public Shared Function TituloPrincipal() As String
        Return My.Resources.Idioma.alcanceTablaCIDetallado
    End Function

    Public Shared Function ListaCifras() As String
        Return My.Resources.Idioma.ListaCifrasVerificar
    End Function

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
#End Region

#Region "propiedades"

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Same order as IdEmpresa: the report parameter is set first and the field second.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

#End Region

#Region "Métodos"
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio

    End Sub

    Private _idTecnicaAuditoriaSeleccionada As Integer
    Public Property IdTecnicaAuditoriaSeleccionada() As Integer
        Get
            Return _idTecnicaAuditoriaSeleccionada
        End Get
        Set(ByVal value As Integer)
            InicializarTecnica(value)
            _idTecnicaAuditoriaSeleccionada = value
        End Set
    End Property

    Protected Sub InicializarTecnica(IdTecnicaAuditoriaSeleccionada As Integer)
        Me.ReportParameters("IdTecnicaAuditoriaSeleccionada").Value = IdTecnicaAuditoriaSeleccionada
    End Sub

    ''' <summary>
    ''' Resolves the stage-one risk service through the service locator and returns the study name
    ''' from row 0 of TblEstudio. As with the company name, the result is Object and at least one
    ''' row is expected.
    ''' </summary>
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)

        Dim interfaz As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        interfaz = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim lista As Com.Alvozo.LogicaNegocio.DsEstudio

        lista = interfaz.CargarEstudio(IdEstudio)
        Return (lista.TblEstudio(0).nombreEstudio)
    End Function

    Public Shared Function ReporteRiesgosAplicablesAlEGR() As String
        Return My.Resources.Idioma.ReporteRiesgosAplicablesAlEGR
    End Function

#End Region


    Private Sub SubReporteCifrasaVerificarporTecnica_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource


        ' Parameters are read from the processing instance passed as sender, which holds the
        ' values assigned through the setters.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim textoIdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim idtecnica As Integer = CType(processingReport.Parameters("IdTecnicaAuditoriaSeleccionada").ToString(), Integer)
        Dim IdEmpresa As Integer = CInt(processingReport.Parameters("IdEmpresa").ToString())
        Dim interfaz As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audCifra
        Dim ds As DataSet
        ds = interfaz.CifraTecnicaElegida(IdEmpresa, CType(textoIdEstudio, Integer), CType(idtecnica, String))


        ' Merging copies the first result table into a table named "Table", so DataMember can use
        ' a fixed name whatever the source table was called. For example, if rows come back in
        ' "Table1", they still bind under "Table".
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function


    Public Shared Function Licencia() As String


        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' Only the first row of the first table is used, and its nombreEmpresa column is read.
        Dim ds As DataSet = dao.LicenciaAdquirida()

        ' Joins the localized license label, a space and the company name. For example, a label
        ' "Licencia" and name "X" give "Licencia X".
        Return CStr(My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa"))
    End Function

End Class
