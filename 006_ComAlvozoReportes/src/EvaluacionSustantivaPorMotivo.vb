' Supplies a Telerik report that lists audit non-conformity motives for one study, with each
' motive's count and its share of the total. The IdEmpresa, IdSitio and IdEstudio properties keep
' a field and the report parameter of the same name in step. Shared functions give the report's
' labels from the Idioma resources, or look up names and texts through the service locator or data
' access objects. When the report asks for data, the NeedDataSource handler loads the motive
' counts for IdEstudio, fills each row's percentage and binds a copy of the table to the running
' report.
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio.audEtapaSiete
Imports Com.Alvozo.AccesoDatos

Partial Public Class EvaluacionSustantivaPorMotivo
#Region "Fields"

    ''' <summary>
    ''' These fields back the properties below; each setter also writes the matching report
    ''' parameter, so both hold the same value.
    ''' </summary>
    Dim _idEmpresa As Int32
    Dim _IdSitio As String
    Dim _idEstudio As Int32
#End Region
#Region "Propiedades"


    Sub New()
        InitializeComponent()
        ' Leaving DataSource empty is what makes Telerik raise NeedDataSource, where the data is
        ' actually bound.
        Me.DataSource = Nothing
    End Sub
#Region "IdEmpresa"
    ''' <summary>
    ''' The setter writes the "IdEmpresa" report parameter first and then stores the field; the
    ''' parameter is looked up by that exact name.
    ''' </summary>
    Public Property IdEmpresa() As Int32
        Set(ByVal value As Int32)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set

        Get
            Return _idEmpresa
        End Get
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

#End Region
#Region "Get Nombre"

    ''' <summary>
    ''' Loads the company dataset through the service locator and returns the name in row 0, so the
    ''' id must match at least one row. No return type is declared, so it returns Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Int32)

        Dim ServicioEmpresa As Configuracion.IConfiguracionEmpresa

        ServicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dt As DSEmpresa
        dt = ServicioEmpresa.CargarEmpresa(IdEmpresa)

        Return dt.TblEmpresa(0).nombreEmpresa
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
#End Region
#Region "IdSitio"
    ''' <summary>
    ''' NeedDataSource does not read this value; it passes empty strings for its three text filters.
    ''' </summary>
    Public Property IdSitio() As String
        Set(ByVal value As String)
            InicializarSitio(value)
            _IdSitio = value
        End Set

        Get
            Return _IdSitio
        End Get
    End Property

    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitio").Value = IdSitio
    End Sub

#End Region
#Region "IdEstudio "
    ''' <summary>
    ''' NeedDataSource reads this property, so it must be set before the report is processed.
    ''' </summary>
    Public Property IdEstudio() As Int32
        Get
            Return _idEstudio
        End Get

        Set(ByVal value As Int32)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Int32)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
#End Region
#Region "Obtener nombre de estudios"
    ''' <summary>
    ''' Same pattern as NombreEstudioActual's company counterpart: loads the study through the
    ''' service locator and returns the name in row 0.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Int32)
        Dim dt As DSEstudio
        Dim Servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno


        Servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dt = Servicio.CargarEstudio(IdEstudio)

        Return dt.TblEstudio(0).nombreEstudio
    End Function
#End Region
#Region "Textos"
    ''' <summary>
    ''' The title text comes from the ReporteResumenConfiabilidadPorAmenaza resource key.
    ''' </summary>
    Public Shared Function ReporteEvaluacionSustantiva() As String
        Return My.Resources.Idioma.ReporteResumenConfiabilidadPorAmenaza
    End Function

    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.NoConformidad
    End Function
    Public Shared Function Cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function
    Public Shared Function Porciento() As String
        ' Joins two resource strings with a single space between them.
        Return My.Resources.Idioma.porcentajediferencia & " " & My.Resources.Idioma.Motivo
    End Function
    Public Shared Function SitioPrueba() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function
    ''' <summary>
    ''' Queries the color and text for the given average and returns the textoPE column of the first
    ''' row.
    ''' </summary>
    Public Shared Function PromedioProcentaje(ByVal promedio As Integer) As String

        Dim AccesoDatos As New DaoEstudioAmenaza

        Dim ds As DataSet
        Dim DatoNombre = String.Empty

        ds = AccesoDatos.ConsultarColorYTextoCumplimientoControles(promedio)

        DatoNombre = ds.Tables(0).Rows(0).Item("textoPE")

        Return DatoNombre

    End Function
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function
    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function
#End Region
#Region "Calculo Datos"

    Private Sub EvaluacionSustantivaPorMotivo_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim acceso As New audDaoCuestionario
        Dim dsCantMotivos As DataSet

        Dim dtCantMotivos As DataTable

        dsCantMotivos = acceso.CantidadMotivos(IdEstudio, "", "", "")

        'totales
        Dim total As Integer = Nothing
        ' The empty filter sums Veces over every row of every site. With no rows, Compute returns
        ' DBNull and the total stays zero.
        Dim sumaVeces As Object = dsCantMotivos.Tables(0).Compute("SUM(Veces)", "")
        If Not IsDBNull(sumaVeces) Then total = sumaVeces.ToString()
        'caluclar porcentahe
        Dim i As Integer = 0
        For Each drFila As DataRow In dsCantMotivos.Tables(0).Rows
            ' The share is formatted to two decimals and then converted to an integer. For
            ' example, 1 of a total of 3 gives 33.333, which is formatted as "33.33" and stored as
            ' 33.
            drFila("porcentaje") = CInt(Microsoft.VisualBasic.Format(drFila("Veces") * 100 / total, "#,##0.00"))
        Next

        Dim ReportObj As Telerik.Reporting.Processing.Report
        ' The sender is the processing instance of the report, so the data source is bound for
        ' this run only.
        ReportObj = CType(sender, Telerik.Reporting.Processing.Report)

        dtCantMotivos = New DataTable("Table")
        ' Merge copies the schema and rows into a new table named "Table", which matches the
        ' DataMember set next.
        dtCantMotivos.Merge(dsCantMotivos.Tables(0))
        ReportObj.DataMember = "Table"
        ReportObj.DataSource = dtCantMotivos

    End Sub
#End Region

    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function Motivos() As String
        ' Returns the same NoConformidad text as Motivo.
        Return My.Resources.Idioma.NoConformidad
    End Function
#Region "Strings cabeceras"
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


#End Region
#Region "Licencia"
    ''' <summary>
    ''' Builds the license label from the Licencia resource, a space and nombreEmpresa from the
    ''' first row returned by LicenciaAdquirida.
    ''' </summary>
    Public Shared Function Licencia() As String

        ' Servicio de persistencia para la configuración.
        Dim ServicioEmpresa As Configuracion.IConfiguracionEmpresa
        ServicioEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim AccesoDatos As New DaoEmpresa

        Dim ds As DataSet
        Dim DatoNombre = String.Empty

        ds = AccesoDatos.LicenciaAdquirida()

        DatoNombre = My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

        Return DatoNombre

    End Function
#End Region
#End Region
End Class
