' A report definition whose data and display text come from code rather than from designer data
' sources. Setting IdEmpresa or IdEstudio copies the value into the matching report parameter
' before storing it in the backing field. When the report is processed, the NeedDataSource handler
' reads the IdEstudio field to fetch the detail rows, so IdEstudio must be set before rendering.
' The shared functions can be called from report expressions: some return localized captions, and
' others resolve a service through a locator and read the first row of the returned dataset, which
' fails when that dataset has no rows.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion

Public Partial Class ReporteObjetivosControlPorEscenariosDetalle
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' With no DataSource assigned here, the report's data comes from the NeedDataSource
        ' handler below at processing time.
        Me.DataSource = Nothing
    End Sub
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written first, so expressions that read the "IdEmpresa"
            ' parameter see the same value as this property.
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' No return type is declared, so this returns Object. It loads the company dataset and returns
    ''' nombreEmpresa from row 0, so an id with no company row makes the index fail.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Dim consultaEmpresa As DsEmpresa.TblEmpresaRow = dsEmpresa.TblEmpresa(0)
        Return consultaEmpresa.nombreEmpresa
    End Function

    ''' <summary>
    ''' Each of these shared caption functions returns a string from the localized resource file, so
    ''' report labels follow the resource culture.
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
    ''' <summary>
    ''' The NeedDataSource handler reads this field, not the report parameter.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Mirrors NombreEstudioActual for companies: it loads the study and returns the name from the
    ''' first TblEstudio row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio
        dsEstudio = servicio.CargarEstudio(IdEstudio)
        Dim consultaEstudio As DsEstudio.TblEstudioRow = dsEstudio.TblEstudio(0)
        Return consultaEstudio.nombreEstudio
    End Function
    Public Shared Function ReporteObjetivosControlPorEscenarioDetalle() As String
        Return My.Resources.Idioma.ReporteObjetivosControlPorEscenarioDetalle
    End Function
    Public Shared Function PromedioEscenario() As String
        Return My.Resources.Idioma.PromedioEscenario
    End Function
    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
    Public Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function

    ''' <summary>
    ''' CInt rounds to the nearest integer and sends halves to even, so 2.5 looks up level 2 and 3.5
    ''' looks up level 4. Returns the existing-protection text (descripcionPE) from the first
    ''' matching row for this company.
    ''' </summary>
    Public Shared Function ObtenerDescripcionProteccion(proteccionExistente As Double, IdEmpresa As Integer) As String
        Dim servicio As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim ds As DsProteccionRiesgo = servicio.ConsultarDatosDeProteccion(IdEmpresa, CInt(proteccionExistente))
        Dim row As DsProteccionRiesgo.TblProtExistenteRiesgoResidualRow = ds.TblProtExistenteRiesgoResidual(0)
        Return row.descripcionPE
    End Function

    ''' <summary>
    ''' Same lookup as ObtenerDescripcionProteccion, but the Object argument goes through CInt and
    ''' the residual-risk text (descripcionRR) is returned.
    ''' </summary>
    Public Shared Function ObtenerDescripcionRiesgoResidual(proteccionExistente As Object, IdEmpresa As Integer) As String
        Dim servicio As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim ds As DsProteccionRiesgo = servicio.ConsultarDatosDeProteccion(IdEmpresa, CInt(proteccionExistente))
        Dim row As DsProteccionRiesgo.TblProtExistenteRiesgoResidualRow = ds.TblProtExistenteRiesgoResidual(0)
        Return row.descripcionRR
    End Function

    ''' <summary>
    ''' Returns the stored protection value for the study and scenario as text, for example 3
    ''' becomes "3".
    ''' </summary>
    Public Shared Function ObtenerValorProteccion(idEstudio As Integer, idEscenario As Integer) As String
        Dim servicio As IDaoEstudioAmenazaControl
        servicio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim valor As Integer = servicio.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)
        Return valor.ToString()
    End Function

    ''' <summary>
    ''' Two-step lookup: the study and scenario give an integer protection value, and that value
    ''' plus the company id select the row whose protection description is returned.
    ''' </summary>
    Public Shared Function ObtenerProteccion(idEstudio As Integer, idEscenario As Integer, IdEmpresa As Integer) As String
        Dim servicio As IDaoEstudioAmenazaControl
        servicio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim valor As Integer = servicio.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)
        Dim daoProteccionRiesgo As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim ds As DsProteccionRiesgo = daoProteccionRiesgo.ConsultarDatosDeProteccion(IdEmpresa, valor)
        Dim fila As DsProteccionRiesgo.TblProtExistenteRiesgoResidualRow = ds.TblProtExistenteRiesgoResidual(0)
        Return fila.descripcionPE
    End Function

    ''' <summary>
    ''' Follows the same chain as ObtenerProteccion with the same key, so both functions describe
    ''' the same protection row; this one returns its residual-risk text.
    ''' </summary>
    Public Shared Function ObtenerRiesgoResidual(idEstudio As Integer, idEscenario As Integer, IdEmpresa As Integer) As String
        Dim servicio As IDaoEstudioAmenazaControl
        servicio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim valor As Integer = servicio.ObtenerValorProteccionEscenarioObjetivo(idEstudio, idEscenario)
        Dim daoProteccionRiesgo As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim ds As DsProteccionRiesgo = daoProteccionRiesgo.ConsultarDatosDeProteccion(IdEmpresa, valor)
        Dim fila As DsProteccionRiesgo.TblProtExistenteRiesgoResidualRow = ds.TblProtExistenteRiesgoResidual(0)
        Return fila.descripcionRR
    End Function

    Private Sub ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim servicio As IDaoEstudioAmenazaControl
        servicio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        ' The sender is the processing-time report instance being rendered, so the data source is
        ' assigned to it rather than to this definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim LocalDatabase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The table name "Table" must match the DataMember assigned below, or the report items
        ' bound to that member find no data.
        Dim LocalTable As DataTable = New DataTable("Table")

        ' Merge copies the schema and rows of the first table returned by the query into
        ' LocalTable. IdEstudio must already be set, or the default value 0 is queried.
        LocalTable.Merge(servicio.ReporteObjetivosControlPorEscenariosDetalle_NeedDataSource(IdEstudio).Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = LocalTable
    End Sub
    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function
    Public Shared Function ObjetivoControl() As String
        Return My.Resources.Idioma.Objetivo
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Equivalent to NombreEstudioActual: it returns the name from the first TblEstudio row for the
    ''' given study.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the license caption as the localized "Licencia" text, a space, and nombreEmpresa from
    ''' the first row of the first table of LicenciaAdquirida. If that table is empty, the row index
    ''' fails.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim con As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ds As DataSet = con.LicenciaAdquirida()
        Dim licensia As String
        licensia = My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
        Return licensia
    End Function

End Class
