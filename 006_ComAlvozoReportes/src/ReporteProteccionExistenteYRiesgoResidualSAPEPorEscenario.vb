' Builds a Telerik report of existing protection and residual risk per scenario for one study, and
' supplies the shared functions its expressions call for labels and per-scenario values. Setting
' IdEmpresa and IdEstudio writes each value both to a backing field and to a report parameter. The
' NeedDataSource handler reads those fields, so both must be set before the report is processed.
' The handler loads the scenario rows, copies each scenario's internal-control opinion into its
' row, and binds the result as "Table". It then colours a 5-by-4 matrix of text boxes from the
' semaphore rows configured for the company's method.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    Inherits Telerik.Reporting.Report

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below supply the data at processing time.
        Me.DataSource = Nothing
        
        End Sub

    ''' <summary>
    ''' Backing field read by NeedDataSource to find the company's method for the colour matrix.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is what report expressions see, while the field is what the
            ' NeedDataSource code reads; the setter keeps both in step.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' No return type is declared, so the study's first company row comes back as Object; the
    ''' lookup needs at least one row in TblEmpresa.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim confEmpresa As IConfiguracionEmpresa
        confEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = confEmpresa.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Like the other parameterless shared functions below, this returns a string from the Idioma
    ''' resources so report expressions can show localized labels.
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
    ''' Backing field passed to the scenario, opinion and amenaza queries in NeedDataSource.
    ''' </summary>
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub


    ''' <summary>
    ''' Returns the name in the first TblEstudio row, as Object since no return type is declared;
    ''' obtenerNombreEstudio below does the same lookup.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sgrService As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sgrService.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio

    End Function


    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario() As String
        Return My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    End Function
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    ''' <summary>
    ''' The function name differs from the resource it reads, which is RiesgoInherente.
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
    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function
  
    ''' <summary>
    ''' Runs its own consolidated query for the scenario, with the id passed as a string, and reads
    ''' only the first row. It returns that row's inherent-risk value joined by " - " to its
    ''' description, for example 3 becomes "3 - " followed by the description found for 3 under this
    ''' company.
    ''' </summary>
    Public Shared Function PromedioRI(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idEscenario As Integer) As String
        Dim ConsolidadoEstudio As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = ConsolidadoEstudio.ConsolidadoProteccionExistentePorEscenario(IdEstudio, CStr(idEscenario))
        Return (ds.Tables.Item(0).Rows(0).Item("valorRiesgoInherente") & " - " & TextopromedioRiesgoinherente(ds.Tables.Item(0).Rows(0).Item("valorRiesgoInherente"), idEmpresa))

    End Function
    ''' <summary>
    ''' Same pattern as PromedioRI, using valorProteccion and the protection description lookup for
    ''' the company.
    ''' </summary>
    Public Shared Function PromedioPE(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idEscenario As Integer) As String
        Dim ConsolidadoEstudio As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = ConsolidadoEstudio.ConsolidadoProteccionExistentePorEscenario(IdEstudio, CStr(idEscenario))
        Return (ds.Tables.Item(0).Rows(0).Item("valorProteccion") & " - " & TextopromedioproteccionExistente(ds.Tables.Item(0).Rows(0).Item("valorProteccion"), idEmpresa))
    End Function
    ''' <summary>
    ''' The number shown is the residual value, but the text after " - " is looked up from the row's
    ''' inherent-risk and protection values rather than from the residual value itself.
    ''' </summary>
    Public Shared Function PromedioRR(ByVal IdEstudio As Integer, ByVal idEscenario As Integer) As String
        Dim ConsolidadoEstudio As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = ConsolidadoEstudio.ConsolidadoProteccionExistentePorEscenario(IdEstudio, CStr(idEscenario))
        Return (ds.Tables.Item(0).Rows(0).Item("valorriesgoresidual") & " - " & TextopromedioRiesgoresidual(ds.Tables.Item(0).Rows(0).Item("valorRiesgoInherente"), ds.Tables.Item(0).Rows(0).Item("valorProteccion")))
    End Function


    ''' <summary>
    ''' Row values arrive as Object and are converted to Integer on the call. Only the first row of
    ''' the lookup is read, so a value with no matching row fails here.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String
        Dim ConsolidadoEstudio As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = ConsolidadoEstudio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)
        Return ds.Tables.Item(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function
    ''' <summary>
    ''' Reads the "proteccionExistente" column from the first row returned for this protection value
    ''' and company.
    ''' </summary>
    Public Shared Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer, ByVal idEmpresa As Integer) As String
        Dim ConsolidadoEstudio As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = ConsolidadoEstudio.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)
        Return ds.Tables.Item(0).Rows(0).Item("proteccionExistente").ToString
    End Function
    ''' <summary>
    ''' Takes the inherent-risk and protection pair and returns the "riesgoResidual" text from the
    ''' first row of the lookup; no company id is involved.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim ConsolidadoEstudio As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = ConsolidadoEstudio.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables.Item(0).Rows(0).Item("riesgoResidual").ToString

    End Function

    ''' <summary>
    ''' Returns the names, taken from the first column, of the amenazas that fall in one matrix
    ''' cell, identified by risk value, protection value, scenario and study.
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEscenario As Integer, ByVal IdEstudio As Integer) As String

        Dim dao As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dt As DataTable

        dt = dao.ConsultaAmenazasPorEscenarioRiesgoProteccion(RiesgoAntesControles, ProteccionExistente, idEscenario, IdEstudio)
        Dim NombreAmenaza As String = ""
        Dim fila As DataRow
        For Each fila In dt.Rows
            ' The first name gets a leading space, and later names get a comma and two spaces.
            ' Rows "A" and "B" give " A,  B", and no rows give an empty string.
            If NombreAmenaza = "" Then
                NombreAmenaza = " " & fila.Item(0)
            Else
                NombreAmenaza = NombreAmenaza & ",  " & fila.Item(0)
            End If
        Next
        Return NombreAmenaza
    End Function
    Public Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function
    ''' <summary>
    ''' The sender is the processing instance of the report, and the data is bound to it rather than
    ''' to this definition.
    ''' </summary>
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim dao As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim bd As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim proceso As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim ds As DataSet

        ' Returns one row per scenario of the study; the code below expects an "idEscenario" and
        ' an "opinion" column in the first table.
        ds = dao.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(IdEstudio, "")

        Dim daoOPINIONES As New audDaoOpinionAuditorControlInterno
        ' Each scenario gets its own opinion query. When several opinion rows come back, each
        ' overwrites the previous one, so the last row wins. When none come back, the row keeps
        ' its original opinion value.
        For Each fila As DataRow In ds.Tables.Item(0).Rows
            Dim dsOpiniones As DataSet = daoOPINIONES.ConsultaropinionControlInterno("040405", IdEstudio, "P", fila.Item("idEscenario"), 0, 0, "")
            For Each columna As DataRow In dsOpiniones.Tables.Item(0).Rows
                fila.Item("opinion") = columna.Item("opinion")
            Next
        Next

        ' Merge copies the schema and rows into a new table whose name matches the DataMember set
        ' next.
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))

        proceso.DataMember = "Table"
        proceso.DataSource = dt


        ' The company's configured method selects which semaphore colour rows paint the matrix;
        ' the trailing zeros are passed through as given.
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa As DsEmpresa = configuracionEmpresa.ObtenerNombreMetodoPorEmpresa(IdEmpresa)
        Dim dao1 As New DaoSemaforo
        Dim ds1 As DataSet = dao1.ConsultarSemaforo(datosEmpresa.TblEmpresa(0).idMetodo, 0, 0)
        PintarMatriz(ds1.Tables(0))
    End Sub

    ''' <summary>
    ''' Each semaphore row paints one cell. ejeX picks the column from 1 to 5, and ejeY picks the
    ''' row, where 1 maps to txt3_n, 2 to txt2_n, 3 to txt1_n and 4 to the TextBox cell of that
    ''' column. For example, ejeX 2 with ejeY 3 paints txt1_2. Coordinates outside these ranges are
    ''' ignored, and a later row for the same cell overrides an earlier one.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)

        Dim oRFila As DataRow
        For Each oRFila In Semaforo.Rows
            Select Case oRFila.Item("ejeX")
                Case 1
                    Select Case oRFila.Item("ejeY")
                        Case 1
                            Me.txt3_1.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 2
                            Me.txt2_1.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 3
                            Me.txt1_1.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 4
                            Me.TextBox19.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))

                    End Select
                Case 2
                    Select Case oRFila.Item("ejeY")
                        Case 1
                            Me.txt3_2.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 2
                            Me.txt2_2.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 3
                            Me.txt1_2.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 4
                            Me.TextBox21.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                    End Select
                Case 3
                    Select Case oRFila.Item("ejeY")
                        Case 1
                            Me.txt3_3.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 2
                            Me.txt2_3.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 3
                            Me.txt1_3.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 4
                            Me.TextBox24.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                    End Select
                Case 4
                    Select Case oRFila.Item("ejeY")
                        Case 1
                            Me.txt3_4.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 2
                            Me.txt2_4.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 3
                            Me.txt1_4.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 4
                            Me.TextBox25.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                    End Select
                Case 5
                    Select Case oRFila.Item("ejeY")
                        Case 1
                            Me.txt3_5.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 2
                            Me.txt2_5.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 3
                            Me.txt1_5.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                        Case 4
                            Me.TextBox26.Style.BackgroundColor = ColorFondo(oRFila.Item("color"))
                    End Select

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Maps the stored colour name to a drawing colour. A name matching none of the four cases
    ''' leaves the function without a Return, so it yields the default Color value.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As System.Drawing.Color

        Select Case Fondo
            Case "amarillo"
                Return System.Drawing.Color.Yellow
            Case "rojo"
                Return System.Drawing.Color.Red
            Case "naranja"
                Return System.Drawing.Color.Orange
            Case "verde"
                Return System.Drawing.Color.Green
        End Select

    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Same study-name lookup as NombreEstudioActual, returned as Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim sgrService As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = sgrService.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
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
    ''' Joins the licence label with the company name in the first row of the acquired-licence
    ''' query.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim ConfiguracionEmpresa As IConfiguracionEmpresa
        ConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        ''Nombre empresa
        Dim empresaDao As New DaoEmpresa
        Dim dsEmpresa As DataSet
        dsEmpresa = empresaDao.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
    ''' <summary>
    ''' This function and the ones after it return the level names shown in the matrix legend, all
    ''' taken from the Idioma resources.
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
    ''' The resource key is lower-case "extremo", unlike the capitalized keys around it.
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
