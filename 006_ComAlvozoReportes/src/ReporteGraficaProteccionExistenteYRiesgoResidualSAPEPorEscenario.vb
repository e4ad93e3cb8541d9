' Builds a Telerik report that plots existing protection against residual risk for one scenario of
' one study. Callers set IdEmpresa, IdEstudio and IdEscenario, and each setter copies its value
' into the report parameter of the same name. When the engine raises NeedDataSource, the handler
' loads the scenario rows into a table named "Table" and colors the matrix cells from the
' company's semaphore rows through PintarMatriz and ColorFondo. The shared functions give report
' expressions localized labels, looked-up names and the comma-joined threat list that Amenazas
' builds for a risk and protection pair.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR

Partial Public Class ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorEscenario
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' DataSource is set to Nothing after InitializeComponent so that the engine raises
    ''' NeedDataSource, where the data is loaded at processing time.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me.DataSource = Nothing
    End Sub
    'Empresa
    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the "IdEmpresa" report parameter before it stores the field, so that
    ''' parameter must exist in the report definition. The NeedDataSource handler reads this
    ''' property, not the parameter.
    ''' </summary>
    Public Overloads Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Declared without a return type, so it returns Object. It reads the name from the first
    ''' TblEmpresa row, so an id with no company row fails at index 0.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datos As DsEmpresa
        datos = servicio.CargarEmpresa(IdEmpresa)
        Return datos.TblEmpresa(0).nombreEmpresa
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
    'Estudio
    Private _idEstudio As Integer
    ''' <summary>
    ''' Feeds both the "IdEstudio" report parameter and the data query in the NeedDataSource
    ''' handler.
    ''' </summary>
    Public Overloads Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    'Escenario
    Private _idEscenario As Integer
    ''' <summary>
    ''' Feeds both the "IdEscenario" report parameter and the data query in the NeedDataSource
    ''' handler.
    ''' </summary>
    Public Overloads Property IdEscenario() As Integer
        Get
            Return _idEscenario
        End Get
        Set(ByVal value As Integer)
            Me.InicializarEscenario(value)
            _idEscenario = value
        End Set
    End Property
    Protected Sub InicializarEscenario(ByVal IdEscenario As Integer)
        Me.ReportParameters("IdEscenario").Value = IdEscenario
    End Sub
    ''' <summary>
    ''' Like NombreEmpresaActual, it returns Object and reads row 0, so an unknown study id has no
    ''' row to read.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datos As DsEstudio
        datos = servicio.CargarEstudio(IdEstudio)
        Return datos.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario() As String
        Return My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    End Function
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    ''' <summary>
    ''' The label comes from the RiesgoInherente resource, whatever the function name says.
    ''' </summary>
    Public Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function
    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function
    Public Shared Function RiesgoResidual() As String
        Return My.Resources.Idioma.RiesgoResidual
    End Function
    Public Shared Function NombreAmenaza() As String
        Return My.Resources.Idioma.NombreAmenaza
    End Function
    Public Shared Function Valor() As String
        Return My.Resources.Idioma.Valor
    End Function
    ''' <summary>
    ''' Asks the DAO for the threats that match one risk value, one protection value, the scenario
    ''' and the study, then joins the first column of each row. For example, rows "A1" and "A2" give
    ''' " A1,  A2": one leading space, then a comma and two spaces before each later item. No rows
    ''' gives "".
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEscenario As Integer, ByVal IdEstudio As Integer) As String
        Dim dao As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim baseDato As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim tablaDatos As DataTable = dao.ConsultaAmenazasPorEscenarioRiesgoProteccion(RiesgoAntesControles, ProteccionExistente, idEscenario, IdEstudio)
        Dim lista As String = ""
        For Each reg As DataRow In tablaDatos.Rows
            ' An empty lista marks the first item, so only the first item gets the single leading
            ' space.
            If lista = "" Then
                lista = " " & reg(0)
            Else
                lista = lista & ",  " & reg(0)
            End If
        Next
        Return lista
    End Function
    ''' <summary>
    ''' Sets the data on the processing instance passed as sender, not on the report definition, so
    ''' it applies to the report now being rendered. IdEstudio and IdEscenario must be set before
    ''' rendering, because the query uses their field values.
    ''' </summary>
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim dao As IDaoEstudioAmenazaControl
        dao = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim baseDato As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        'VARIABLES
        Dim tabla As New DataTable("Table")
        ' Merging into a new table named "Table" keeps the name in step with the DataMember set on
        ' the next line, whatever name the DAO's table has.
        tabla.Merge(dao.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(IdEstudio, IdEscenario).Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
        Dim datos As DsEmpresa
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The company's method id (idMetodo from the first TblEmpresa row) chooses which semaphore
        ' rows color the matrix.
        datos = servicio.ObtenerNombreMetodoPorEmpresa(IdEmpresa)
        Dim obtenerSemanforo As DaoSemaforo = New DaoSemaforo
        Dim vTablaSemaforo = obtenerSemanforo.ConsultarSemaforo(datos.TblEmpresa(0).idMetodo, 0, 0)
        ' Colors are set on the definition's text boxes inside NeedDataSource, so they take effect
        ' for this run. A cell with no semaphore row keeps its designed color.
        PintarMatriz(vTablaSemaforo.Tables(0))
    End Sub
    ''' <summary>
    ''' Maps each semaphore row to one matrix cell. ejeX 1 to 5 picks the column, which is the
    ''' suffix of the txt name. ejeY 1 to 3 picks the row in reverse order (1 gives txt3_, 3 gives
    ''' txt1_), and ejeY 4 goes to a separate TextBox per column. For example, ejeX 2, ejeY 1 with
    ''' "rojo" paints txt3_2 red. Rows with coordinates outside these ranges are skipped.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        For Each registro As DataRow In Semaforo.Rows
            ' registro("ejeX") is an Object and is compared with the Integer cases, so a numeric
            ' column matches and any other value falls through with no change.
            Select Case registro("ejeX")
                Case 1
                    Select Case registro("ejeY")
                        Case 1
                            txt3_1.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 2
                            txt2_1.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 3
                            txt1_1.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 4
                            TextBox19.Style.BackgroundColor = ColorFondo(registro("color"))
                    End Select
                Case 2
                    Select Case registro("ejeY")
                        Case 1
                            txt3_2.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 2
                            txt2_2.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 3
                            txt1_2.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 4
                            TextBox21.Style.BackgroundColor = ColorFondo(registro("color"))
                    End Select
                Case 3
                    Select Case registro("ejeY")
                        Case 1
                            txt3_3.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 2
                            txt2_3.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 3
                            txt1_3.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 4
                            TextBox24.Style.BackgroundColor = ColorFondo(registro("color"))
                    End Select
                Case 4
                    Select Case registro("ejeY")
                        Case 1
                            txt3_4.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 2
                            txt2_4.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 3
                            txt1_4.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 4
                            TextBox25.Style.BackgroundColor = ColorFondo(registro("color"))
                    End Select
                Case 5
                    Select Case registro("ejeY")
                        Case 1
                            txt3_5.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 2
                            txt2_5.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 3
                            txt1_5.Style.BackgroundColor = ColorFondo(registro("color"))
                        Case 4
                            TextBox26.Style.BackgroundColor = ColorFondo(registro("color"))
                    End Select
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Turns the color names stored in the semaphore table into drawing colors. Any other value
    ''' returns the default Color (Color.Empty), because colorResultado is never assigned.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As Color
        Dim colorResultado As Color
        Select Case Fondo
            Case "amarillo"
                Return Color.Yellow
            Case "rojo"
                Return Color.Red
            Case "naranja"
                Return Color.Orange
            Case "verde"
                Return Color.Green
        End Select
        Return colorResultado
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Gives the same result as NombreEstudioActual: the study name from the first TblEstudio row,
    ''' returned as Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim nombreEstudio As DsEstudio
        Dim datos As ISistemaGestionRiesgosEtapaUno
        datos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        nombreEstudio = datos.CargarEstudio(idEstudio)
        Return nombreEstudio.TblEstudio(0).nombreEstudio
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
    ''' Joins the Licencia label, a space and nombreEmpresa from the first row of the first table
    ''' from LicenciaAdquirida. That row comes from the DAO and does not depend on IdEmpresa.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim datos As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        datos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim servicio As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = servicio.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
    ''' <summary>
    ''' Apropiada through MuyDeficiente return the five localized labels for the levels of
    ''' protection.
    ''' </summary>
    Public Shared Function Apropiada() As String
        Return My.Resources.Idioma.Apropiada
    End Function
    Public Shared Function Mejorable() As String
        Return My.Resources.Idioma.Mejorable
    End Function
    Public Shared Function Insuficiente() As String
        Return My.Resources.Idioma.Insuficiente
    End Function
    Public Shared Function Deficiente() As String
        Return My.Resources.Idioma.Deficiente
    End Function
    Public Shared Function MuyDeficiente() As String
        Return My.Resources.Idioma.MuyDeficiente
    End Function
    ''' <summary>
    ''' Extremo through Bajo return the four localized labels for the levels of risk. Extremo reads
    ''' the lowercase "extremo" resource key.
    ''' </summary>
    Public Shared Function Extremo() As String
        Return My.Resources.Idioma.extremo
    End Function
    Public Shared Function Alto() As String
        Return My.Resources.Idioma.Alto
    End Function
    Public Shared Function Moderado() As String
        Return My.Resources.Idioma.Moderado
    End Function
    Public Shared Function Bajo() As String
        Return My.Resources.Idioma.Bajo
    End Function
End Class
