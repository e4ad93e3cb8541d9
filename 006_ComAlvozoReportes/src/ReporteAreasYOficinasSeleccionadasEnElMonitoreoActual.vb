' Supplies a Telerik report that lists the areas and offices selected for a study, together with
' the static text helpers its layout binds to. Setting IdEmpresa or IdEstudio copies the value
' into the report parameter of the same name and keeps a private copy. The report starts with no
' data source, so at render time NeedDataSource loads the rows for the current IdEstudio into a
' table named "Table". This means IdEstudio must be set before the report is processed. The shared
' functions return localized labels or look up company, study and licence names through service
' locators.
Imports System.Drawing.Printing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data

Partial Public Class ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual
    Inherits Telerik.Reporting.Report

    Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' Leaving DataSource empty makes Telerik raise NeedDataSource when the report is
        ' processed, which is where the rows are actually loaded.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the report parameter before the field, so the layout and the property
    ''' always carry the same company id.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            'Cambiamos el valor del parámetro "IdEmpresa"
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Returns nombreEmpresa from the first row of the loaded company table. The return type is
    ''' undeclared, so callers receive an Object, and an empty table fails on index 0.
    ''' </summary>
    Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim Configuracionempresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = Configuracionempresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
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


    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            'Cambiamos el valor del parámetro "IdEstudio"
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Works the same way as NombreEmpresaActual: it loads the study and returns nombreEstudio from
    ''' row 0 as an Object.
    ''' </summary>
    Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sistemaGestionRiesgos As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sistemaGestionRiesgos.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function

    ''' <summary>
    ''' Shows the office name only for offices created by a user. For example, ("Oficina 3", True)
    ''' gives "Oficina 3", while ("Oficina 3", False) gives "".
    ''' </summary>
    Public Shared Function MostrarOficina(ByVal o As Object, ByVal creadaPorUsuario As Boolean) As String
        If creadaPorUsuario = True Then
            Return CStr(o)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Uses the stored IdEstudio, not the report parameter. The first table of the query is merged
    ''' into a new table named "Table", and that table is bound to the processing instance in sender
    ''' rather than to this definition object. DataMember is set to match the table name.
    ''' </summary>
    Private Sub ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource
        Dim daoEstudioAmenazaArea As IDaoEstudioAmenazaArea = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoEstudioAmenazaArea)

        'Obtenemos el procesador de reportes
        Dim processingReport = CType(sender, Processing.Report)

        'Obtenemos todos los datos de la base de datos (esto se ejecuta solo una vez al ejecutar el reporte)
        Dim dbConsulta As IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        'Simplemente creamos un nuevo datatable según la tabla
        Dim dtLlenar As DataTable = New DataTable("Table")

        'Llenemos el datatable con la informacion del query de nuestra base de datos
        dtLlenar.Merge(daoEstudioAmenazaArea.ReporteAreasYOficinasSeleccionadasEnElMonitoreoActual(Me.IdEstudio).Tables(0))

        'Cambiamos el contexto del reporte para corresponder a los datos cargados
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtLlenar
    End Sub

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        ' Despite its name, this returns the audit module label ModuloAuditoria.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Builds the licence line as the Licencia label, a space, and nombreEmpresa from the first row
    ''' of LicenciaAdquirida. With label "Licencia" and name "X", the result is "Licencia X".
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configuracionempresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim Dao As New DaoEmpresa
        Dim dataset As DataSet = Dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dataset.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function


End Class
