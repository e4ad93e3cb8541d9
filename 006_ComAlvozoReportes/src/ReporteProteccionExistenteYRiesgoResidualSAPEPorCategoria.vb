' Builds a per-category report of existing protection and residual risk for one study, with a
' colored semaphore matrix. Setting IdEmpresa and IdEstudio writes each value into the matching
' report parameter and keeps a copy in a field. When the report is processed, NeedDataSource reads
' both fields to load the consolidated category rows, copy each category's internal-control
' opinion onto its row, and bind the result as a table named "Table". It then colors the matrix
' cells from the semaphore of the company's method. Both ids must therefore be set before the
' report runs. The shared functions return localized label texts and per-category lookups such as
' threat lists and averages with their range descriptions.
Imports Telerik.Reporting

Partial Public Class ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared after the designer setup because Telerik raises NeedDataSource only
    ''' while the report has no data source, and that handler is where the data is loaded.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the report designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.DataSource = Nothing
    End Sub

#Region "Propiedades de reporte"

    ''' <summary>
    ''' Company id kept for NeedDataSource, which uses it to find the company's method and through
    ''' it the semaphore colors.
    ''' </summary>
    Private _idEmpresa As Integer

    ''' <summary>
    ''' Identificador de la Empresa
    ''' </summary>
    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The report parameter is written before the field so that the parameter and the
            ' stored id always end up holding the same value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property


    ''' <summary>
    ''' Inicializa el identificador del empresa
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Devuelve el nombre de la empresa
    ''' <param name="IdEmpresa">Identificador de la empresa</param>
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' Loads the company through the service locator and returns the name from the first row;
        ' an id with no row makes TblEmpresa(0) throw instead of returning an empty name.
        Dim servicioConfiguracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = servicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function


    ''' <summary>
    ''' Texto "página" que se va imprimir en el reporte, se concatena con el número de página
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Texto "Nombre de la empresa" que se va imprimir en el reporte
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Nombre del estudio
    ''' </summary>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Nombre del estudio
    ''' </summary>
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    ''' <summary>
    ''' Study id kept for NeedDataSource, which passes it to the consolidated query and to each
    ''' opinion lookup.
    ''' </summary>
    Private _idEstudio As Integer

    ''' <summary>
    ''' Identificador del estudio
    ''' </summary>
    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el identificador del estudio
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Devuelve el nombre del estudio
    ''' <param name="IdEstudio">Identificador de la estudio</param>
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' Same lookup as obtenerNombreEstudio: the first study row's name, and an unknown id
        ' throws on TblEstudio(0).
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        dsEstudio = servicioEstudio.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria() As String
        Return My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria
    End Function

    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function

    ''' <summary>
    ''' Texto del riesgo inherente (riesgo antes de controles)
    ''' </summary>
    Public Shared Function RiesgoAntesControles() As String
        Return My.Resources.Idioma.RiesgoInherente
    End Function

    ''' <summary>
    ''' Texto de la protección existente
    ''' </summary>
    Public Shared Function ProteccionExistente() As String
        Return My.Resources.Idioma.ProteccionExistente
    End Function

    ''' <summary>
    ''' Texto del riesgo residual
    ''' </summary>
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
    ''' Devuelve los identificadores de las amenazas de la categoría que caen en la celda indicada del semáforo
    ''' </summary>

    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEstudioCategoria As Integer) As String
        ' Joins the threat ids that the service returns for one semaphore cell of a study
        ' category, identified by the inherent-risk and protection coordinates. The first id gets
        ' a leading space and later ids are preceded by a comma and two spaces, so ids 4, 7 and 12
        ' give " 4,  7,  12". With no rows the result is the empty string.
        Dim sAmenazas As String
        Dim servicioEstudioAmenaza As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim dsEstudioAmenazas As LogicaNegocio.DsEstudioAmenaza
        dsEstudioAmenazas = servicioEstudioAmenaza.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(idEstudioCategoria, RiesgoAntesControles, ProteccionExistente)
        sAmenazas = ""
        For Each FilaAmenaza As LogicaNegocio.DsEstudioAmenaza.TblEstudioAmenazaRow In dsEstudioAmenazas.TblEstudioAmenaza.Rows
            If sAmenazas = "" Then
                sAmenazas = " " & CStr(FilaAmenaza.idAmenaza)
            Else
                sAmenazas = sAmenazas & ",  " & CStr(FilaAmenaza.idAmenaza)
            End If
        Next
        Return sAmenazas
    End Function
    ''' <summary>
    ''' Devuelve  promedio
    ''' </summary>

    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    ''' <summary>
    ''' Reads the consolidated row for the study and category, with the category id converted to
    ''' text. It returns the stored inherent-risk value followed by " - " and its range description
    ''' for the company, so 3 would become "3 - " plus the text of the range that holds 3. Only the
    ''' first row is read, and an empty result throws.
    ''' </summary>
    Public Shared Function PromedioRI(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idCategoria As Integer) As String

        Dim daoConsolidado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsProteccionExistente As DataSet = daoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio, CStr(idCategoria))
        ' CInt is applied only to the value sent to the description lookup. If the stored value
        ' has a fraction, the shown number keeps it while the lookup uses the value rounded half
        ' to even, so 2.5 is shown as 2.5 but described as 2.
        Return (dsProteccionExistente.Tables(0).Rows(0).Item("valorRiesgoInherente")) & " - " & TextopromedioRiesgoinherente(CInt(dsProteccionExistente.Tables(0).Rows(0).Item("valorRiesgoInherente")), idEmpresa)
    End Function

    Public Shared Function PromedioPE(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idCategoria As Integer) As String

        Dim daoConsolidado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsProteccionExistente As DataSet = daoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio, CStr(idCategoria))
        ' Same pattern as PromedioRI, but it uses valorProteccion and the protection range
        ' description.
        Return (dsProteccionExistente.Tables(0).Rows(0).Item("valorProteccion")) & " - " & TextopromedioproteccionExistente(CInt(dsProteccionExistente.Tables(0).Rows(0).Item("valorProteccion")), idEmpresa)

    End Function

    Public Shared Function PromedioRR(ByVal IdEstudio As Integer, ByVal idCategoria As Integer) As String

        Dim daoConsolidado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsProteccionExistente As DataSet = daoConsolidado.ConsolidadoProteccionExistentePorCategoriaRiesgo(IdEstudio, CStr(idCategoria))
        ' The residual value shown comes from valorriesgoresidual. Its description, however, is
        ' derived from the inherent-risk and protection values through
        ' TextopromedioRiesgoresidual, so it does not depend on the company id.
        Return (dsProteccionExistente.Tables(0).Rows(0).Item("valorriesgoresidual")) & " - " & TextopromedioRiesgoresidual(CInt(dsProteccionExistente.Tables(0).Rows(0).Item("valorRiesgoInherente")), CInt(dsProteccionExistente.Tables(0).Rows(0).Item("valorProteccion")))

    End Function

    Public Shared Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String
        Dim daoestudioAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza

        ' Looks up the range that the given inherent-risk value falls in for the company and
        ' returns the first row's description. An empty result throws.
        Dim dsrango As DataSet = daoestudioAmenaza.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)
        Return dsrango.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function

    Public Shared Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer, ByVal idEmpresa As Integer) As String
        Dim daoestudioAmenaza As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza

        ' Uses the shared protection and residual range query but keeps only its
        ' proteccionExistente text from the first row.
        Dim dsrango As DataSet = daoestudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)
        Return dsrango.Tables(0).Rows(0).Item("proteccionExistente").ToString
    End Function

    Public Shared Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoconjsolidado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        ' The residual description is resolved from the pair of inherent-risk and protection
        ' values rather than from a residual number.
        Dim dsResidual As DataSet = daoconjsolidado.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dsResidual.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function


    Public Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function

#End Region

    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' Data is bound to the processing instance passed as sender, which is the instance being
        ' rendered, while the report definition itself keeps no data source.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim servicioAmenaza As AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAmenazaControl = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim dbAccesoDatos As AccesoDatos.IDataBase = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase)

        Dim dsReporteConsolidado As DataSet
        ' Loads one row per category for the current study, with the two text filters left empty.
        dsReporteConsolidado = servicioAmenaza.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria(IdEstudio, "", "")

        Dim daoOpinion As New AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        Dim dsOpinion As DataSet

        For Each FilaProteccionExistente As DataRow In dsReporteConsolidado.Tables(0).Rows

            ' Each category row is paired with its internal-control opinion through the fixed code
            ' "040405", type "P" and the row's idEstudioCategoria.
            dsOpinion = daoOpinion.ConsultaropinionControlInterno("040405", IdEstudio, "P", 0, CInt(FilaProteccionExistente.Item("idEstudioCategoria")), 0, "")
            ' Every returned opinion overwrites the same cell, so when several rows come back the
            ' last one wins; with none the row keeps the opinion it was loaded with.
            For Each FilaOpinion As DataRow In dsOpinion.Tables(0).Rows
                FilaProteccionExistente.Item("opinion") = FilaOpinion.Item("opinion")
            Next

        Next

        ' Merging into an empty table copies the schema and rows under the name "Table", which
        ' must match the DataMember assigned below.
        Dim dt = New System.Data.DataTable("Table")
        dt.Merge(dsReporteConsolidado.Tables(0))


        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

        Dim servicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        ' The company's method id selects which semaphore configuration is used for coloring.
        dsEmpresa = servicioEmpresa.ObtenerNombreMetodoPorEmpresa(IdEmpresa)

        Dim daoSemaforo As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoSemaforo
        Dim Semaforo As DataSet = daoSemaforo.ConsultarSemaforo(dsEmpresa.TblEmpresa(0).idMetodo, 0, 0)

        PintarMatriz(Semaforo.Tables(0))

    End Sub

#Region "Semaforo"

    ''' <summary>
    ''' Maps each semaphore row to one matrix cell. ejeX 1 to 5 picks the column, and ejeY picks the
    ''' row in reverse: ejeY 1 goes to txt3_x, 2 to txt2_x, 3 to txt1_x, and 4 to a separate TextBox
    ''' for that column. For example, ejeX 2 with ejeY 3 colors txt1_2. Coordinates outside these
    ''' ranges are ignored, and if two rows share a cell, the later row's color wins.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        For Each semaforoRow As DataRow In Semaforo.Rows
            Select Case semaforoRow.Item("ejeX")
                Case 1
                    Select Case semaforoRow.Item("ejeY")
                        Case 1
                            txt3_1.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 2
                            txt2_1.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 3
                            txt1_1.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 4
                            TextBox19.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                    End Select
                Case 2
                    Select Case semaforoRow.Item("ejeY")
                        Case 1
                            txt3_2.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 2
                            txt2_2.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 3
                            txt1_2.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 4
                            TextBox21.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                    End Select
                Case 3
                    Select Case semaforoRow.Item("ejeY")
                        Case 1
                            txt3_3.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 2
                            txt2_3.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 3
                            txt1_3.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 4
                            TextBox24.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                    End Select
                Case 4
                    Select Case semaforoRow.Item("ejeY")
                        Case 1
                            txt3_4.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 2
                            txt2_4.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 3
                            txt1_4.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 4
                            TextBox25.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                    End Select
                Case 5
                    Select Case semaforoRow.Item("ejeY")
                        Case 1
                            txt3_5.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 2
                            txt2_5.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 3
                            txt1_5.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                        Case 4
                            TextBox26.Style.BackgroundColor = ColorFondo(semaforoRow.Item("color"))
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Matches only the exact lowercase names "amarillo", "rojo", "naranja" and "verde". Any other
    ''' text falls through and returns the default Color value, which is an empty color.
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

#End Region

#Region "Encabezados"

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' Returns the name from the first study row; an id with no row throws on TblEstudio(0).
        Dim servicioEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        dsEstudio = servicioEstudio.CargarEstudio(idEstudio)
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

    Public Shared Function Licencia() As String
        Dim servicioEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DataSet

        ' The license holder comes from LicenciaAdquirida, not from IdEmpresa, so the footer names
        ' the licensed company whatever company the report covers.
        dsEmpresa = daoEmpresa.LicenciaAdquirida

        ' Joins the localized license label and the first row's company name with a single space
        ' between them.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

#End Region

#Region "Semaforo"

    ''' <summary>
    ''' Legend labels for the semaphore's protection levels and risk levels. Each one returns a
    ''' localized resource string without any data lookup.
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

#End Region

End Class
