' Builds a Telerik report listing a company's organizational areas and supplies the localized text
' its layout shows. Setting IdEmpresa writes the company id into the report parameter and the
' private field. When the report renders, the NeedDataSource handler uses that field to query the
' areas through the data-access locator and binds the rows. The shared functions either return
' resource strings or look up a study, company or licence name through the service locators.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio

Public Class ReporteAreasOrganizacionales

    ''' <summary>
    ''' Company id whose areas the NeedDataSource handler queries. It is set only through the
    ''' IdEmpresa property, so the report parameter and this field stay in step.
    ''' </summary>
    Private _idEmpresa As Integer

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        'SE DEJA EN NOTHING EL DATASOURCE, PARA QUE SE ENVIE DE ACUERDO AL UBICADO
        DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated before the field, so the report's "IdEmpresa" parameter and
            ' the query key carry the same company.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializar la empresa
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The name must match a parameter defined on the report. The id is passed through as
        ' given, with no range check.
        MyBase.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    'Obtener Nombre Estudio
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Int32)
        Dim estudios As DsEstudio
        Dim iSistemaGestionRiesgos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        iSistemaGestionRiesgos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudios = iSistemaGestionRiesgos.CargarEstudio(idEstudio)
        ' Only the first row of TblEstudio is read, so the call expects at least one row. With
        ' none, the index access throws.
        Return estudios.TblEstudio(0).nombreEstudio
    End Function

    'Obtener Nombre Empresa
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Int32)
        Dim estudios As DsEstudio
        Dim iSistemaGestionRiesgos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        iSistemaGestionRiesgos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudios = iSistemaGestionRiesgos.CargarEstudio(idEstudio)
        Return estudios.TblEstudio(0).nombreEmpresa
    End Function


    ''' <summary>
    ''' Texto Tipo Auditoria
    ''' </summary>
    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    ''' <summary>
    ''' Texto Auditoria
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Texto Nombre Estudio
    ''' </summary>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim config As Configuracion.IConfiguracionEmpresa
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        dsEmpresa = config.CargarEmpresa(IdEmpresa)
        ' As with the study lookups, the first row of TblEmpresa must exist for the name to be
        ' returned.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Private Sub ReporteAreasOrganizacionales_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report being rendered, so the data is bound
        ' for this run rather than on the definition.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dao As IDaoAreaOrganizacional
        dao = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Dim dt As New DataTable("Table")
        ' Merge copies the area rows and their columns into the new table named "Table". If the
        ' company has no areas, the table stays empty and the report renders no detail rows.
        dt.Merge(dao.ConsultarAreaOrganizacionalPoridEmpresa(IdEmpresa).TblAreaOrganizacional)
        ' The DataMember must equal the table name given above, or the report will not find the
        ' rows.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function IdArea() As String
        Return My.Resources.Idioma.IdArea
    End Function
    Public Shared Function NombreArea() As String
        Return My.Resources.Idioma.NombreArea
    End Function
    Public Shared Function TieneOficinas() As String
        Return My.Resources.Idioma.TieneOficinas
    End Function
    Public Shared Function LabelInternoExterno() As String
        Return My.Resources.Idioma.InternoExterno
    End Function
    Public Shared Function AreasOrganizacionales() As String
        Return My.Resources.Idioma.AreasOrganizacionales
    End Function
    Public Shared Function InternoExterno(ByVal interno As Boolean) As String
        ' True selects the "Interno" text. Any false value falls through to "Externo".
        If interno Then
            Return My.Resources.Idioma.Interno
        End If
        Return My.Resources.Idioma.Externo
    End Function
    Public Shared Function TieneOficina(ByVal tiene As Boolean) As String
        ' Maps the flag to the localized yes or no word, so True shows Si and False shows No.
        If tiene Then
            Return My.Resources.Idioma.Si
        End If
        Return My.Resources.Idioma.No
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
        Dim configEmp As Configuracion.IConfiguracionEmpresa
        configEmp = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoLicencia As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresaInfo As DataSet = daoLicencia.LicenciaAdquirida()

        ' Joins the licence label, a space, and the nombreEmpresa column from the first row of the
        ' first table. This needs the licence query to return at least one table with one row.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresaInfo.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
