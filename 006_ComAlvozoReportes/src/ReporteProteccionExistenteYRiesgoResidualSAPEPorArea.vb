' Supplies a Telerik report that lists, for one study, existing protection and residual risk per
' area, together with the helpers its expressions call. Setting IdEmpresa and IdEstudio writes the
' matching report parameters. NeedDataSource then uses both values to load the rows, copy each
' area's internal-control opinion into them, bind the result as "Table" and colour the risk-matrix
' cells from the company's method. The shared functions return captions from the Idioma resources,
' or look up names, threat lists, per-area averages and their descriptive text through the
' data-access services, one query per call.
Imports System.Drawing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class ReporteProteccionExistenteYRiesgoResidualSAPEPorArea

    ''' <summary>
    ''' Leaving DataSource as Nothing lets the NeedDataSource handler below supply the data when the
    ''' report is processed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'inicializar los parametros sin bindings
        Me.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Backing field for IdEmpresa; NeedDataSource reads the property to pick the company's colour
    ''' method.
    ''' </summary>
    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal valor As Integer)
            ' The report parameter is written before the field, so the parameter and the property
            ' always end up holding the same company id.
            InicializarEmpresa(valor)
            _idEmpresa = valor
        End Set
    End Property

    ''' <summary>
    ''' Expects the report definition to declare a parameter named "IdEmpresa".
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' With no As clause the function returns Object; it reads the name from the first row of the
    ''' loaded company, so a company with no row fails on the index.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim empresa As DsEmpresa = ServicioConfiguracionEmpresa.CargarEmpresa(IdEmpresa)

        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' This and the other parameterless caption functions return strings from the Idioma resource
    ''' set, for use as labels in report expressions.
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
    ''' Backing field for IdEstudio; NeedDataSource uses it both for the main query and for each
    ''' area's opinion lookup.
    ''' </summary>
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal valor As Integer)
            ' As with IdEmpresa, the report parameter is set before the field is stored.
            InicializarEstudio(valor)
            _idEstudio = valor
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Returns Object, taken from the first row of the loaded study, so an id with no study fails
    ''' on the index.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim ServicioSGR As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = ServicioSGR.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorArea() As String
        Return My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea
    End Function

    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function


    ''' <summary>
    ''' The name says "before controls", but the caption returned is the inherent-risk resource.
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
    ''' Lists the threats of one area that share a given inherent-risk and protection value, by
    ''' joining the first column of each returned row.
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal IdEstudioArea As Integer) As String
        Dim Servicio As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
        Dim SerDatabase As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim table As DataTable = Servicio.ConsultaAmenazasPorAreaRiesgoProteccion(RiesgoAntesControles, ProteccionExistente, IdEstudioArea)
        Dim Cadena As String = ""
        ' An empty result leaves Cadena as "", which the report shows as a blank cell.
        For Each Fila As DataRow In table.Rows
            If (Cadena = "") Then
                ' The first value gets a leading space and each later one is preceded by a comma
                ' and two spaces, so rows "A" and "B" yield " A,  B".
                Cadena = " " & Fila(0)
            Else
                Cadena = Cadena & ",  " & Fila(0)
            End If
        Next
        Return Cadena
    End Function

    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    ''' <summary>
    ''' Reads the consolidated values for one study and area, then joins the inherent-risk value and
    ''' its description with " - ". For a value of 3 the result is "3 - " plus the description that
    ''' TextopromedioRiesgoinherente returns for 3 and this company. The consolidation must return
    ''' at least one row.
    ''' </summary>
    Public Shared Function PromedioRI(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idArea As Integer) As String
        Dim servicio As New audDaoConsolidadoProteccionExistente
        Dim DataSet As DataSet
        DataSet = servicio.ConsolidadoProteccionExistentePorDependencia(IdEstudio, idArea)
        Return DataSet.Tables(0).Rows(0)("valorRiesgoInherente") & " - " & TextopromedioRiesgoinherente(DataSet.Tables(0).Rows(0)("valorRiesgoInherente"), idEmpresa)
    End Function

    ''' <summary>
    ''' Same lookup as PromedioRI, but pairs the protection value with the company's protection
    ''' description.
    ''' </summary>
    Public Shared Function PromedioPE(ByVal IdEstudio As Integer, ByVal idEmpresa As Integer, ByVal idArea As Integer) As String
        Dim servicio As New audDaoConsolidadoProteccionExistente
        Dim DataSet As DataSet
        DataSet = servicio.ConsolidadoProteccionExistentePorDependencia(IdEstudio, idArea)
        Return DataSet.Tables(0).Rows(0)("valorProteccion") & " - " & TextopromedioproteccionExistente(DataSet.Tables(0).Rows(0)("valorProteccion"), idEmpresa)
    End Function

    ''' <summary>
    ''' Shows the residual value, but its text is derived from the inherent-risk and protection
    ''' values through valoresYColoresRiesgoResidual. For that reason no company id is needed.
    ''' </summary>
    Public Shared Function PromedioRR(ByVal IdEstudio As Integer, ByVal idArea As Integer) As String
        Dim servicio As New audDaoConsolidadoProteccionExistente
        Dim DataSet As DataSet
        DataSet = servicio.ConsolidadoProteccionExistentePorDependencia(IdEstudio, idArea)
        Return DataSet.Tables(0).Rows(0)("valorriesgoresidual") & " - " & TextopromedioRiesgoresidual(DataSet.Tables(0).Rows(0)("valorRiesgoInherente"), DataSet.Tables(0).Rows(0)("valorProteccion"))
    End Function

    ''' <summary>
    ''' The average arrives as Integer, so a fractional value from PromedioRI is converted before
    ''' the description lookup; only the first returned row is used.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer, ByVal idEmpresa As Integer) As String
        Dim servicio As New DaoEstudioAmenaza
        Dim DataSet As DataSet
        DataSet = servicio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, idEmpresa)
        Return DataSet.Tables(0).Rows(0)("descripcionRiesgoInherente").ToString()
    End Function

    ''' <summary>
    ''' Uses the query that serves both protection and residual values and takes its
    ''' "proteccionExistente" column.
    ''' </summary>
    Public Shared Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer, ByVal idEmpresa As Integer) As String
        Dim servicio As New DaoEstudioAmenaza
        Dim DataSet As DataSet
        DataSet = servicio.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, idEmpresa)
        Return DataSet.Tables(0).Rows(0)("proteccionExistente").ToString()
    End Function

    ''' <summary>
    ''' Finds the residual-risk description from the pair of inherent-risk and protection values and
    ''' reads only the first row.
    ''' </summary>
    Public Shared Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim servicio As New audDaoConsolidadoProteccionExistente
        Dim DataSet As DataSet
        DataSet = servicio.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return DataSet.Tables(0).Rows(0)("riesgoResidual").ToString()
    End Function


    Public Shared Function OpinionEspecifica() As String
        Return My.Resources.Idioma.OpinionEspecificaCI
    End Function

    ''' <summary>
    ''' Runs when the report needs data: it loads the rows, fills in opinions, binds the table and
    ''' then paints the matrix. IdEstudio and IdEmpresa must already be set.
    ''' </summary>
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim servicio As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim serviceDb = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The study id is passed along with an empty string as the second argument.
        Dim ds = servicio.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea(IdEstudio, "")

        Dim servicioOpinionAC As New audDaoOpinionAuditorControlInterno()
        Dim DsOpinionC As DataSet
        ' Each area triggers its own opinion query, keyed by the fixed code "040405", type "P" and
        ' that row's idArea.
        For Each fila As DataRow In ds.Tables(0).Rows
            DsOpinionC = servicioOpinionAC.ConsultaropinionControlInterno("040405", IdEstudio, "P", 0, 0, fila.Item("idArea"), "")
            ' When several opinion rows come back, the last one wins; when none come back, the
            ' row's opinion stays as loaded.
            For Each filaOpinion As DataRow In DsOpinionC.Tables(0).Rows
                fila.Item("opinion") = filaOpinion.Item("opinion")
            Next
        Next
        ' The rows are merged into a new table named "Table" so that its name matches the
        ' DataMember set on the next line.
        Dim newTable As New DataTable("Table")
        newTable.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = newTable

        Dim ser As IConfiguracionEmpresa = CType(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        ' The company record supplies idMetodo, which chooses the colour scheme (semaforo) for the
        ' matrix.
        Dim empresa As DsEmpresa = ser.ObtenerNombreMetodoPorEmpresa(IdEmpresa)
        'DPresentacion matriz
        Dim dao As New DaoSemaforo
        Dim DsColor As DataSet = dao.ConsultarSemaforo(empresa.TblEmpresa(0).idMetodo, Nothing, Nothing)
        PintarMatriz(DsColor.Tables(0))



    End Sub

    ''' <summary>
    ''' Maps each semaforo row to one cell of a grid with five columns (ejeX) and four rows (ejeY).
    ''' For ejeY 1 to 3 the text-box suffixes run in reverse, so ejeX 2 with ejeY 1 paints txt3_2.
    ''' Values outside these ranges are ignored, and a later row for the same cell overwrites an
    ''' earlier one.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        For Each fila As DataRow In Semaforo.Rows
            Select Case fila("ejeX")
                Case 1
                    Select Case fila("ejeY")
                        Case 1
                            txt3_1.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            txt2_1.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            txt1_1.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            TextBox19.Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 2
                    Select Case fila("ejeY")
                        Case 1
                            txt3_2.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            txt2_2.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            txt1_2.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            TextBox21.Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 3
                    Select Case fila("ejeY")
                        Case 1
                            txt3_3.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            txt2_3.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            txt1_3.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            TextBox24.Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 4
                    Select Case fila("ejeY")
                        Case 1
                            txt3_4.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            txt2_4.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            txt1_4.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            TextBox25.Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 5
                    Select Case fila("ejeY")
                        Case 1
                            txt3_5.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            txt2_5.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            txt1_5.Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            TextBox26.Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Only the four Spanish colour names listed are matched; any other value falls through and
    ''' returns the default Color structure.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As Color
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
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Gives the same result as NombreEstudioActual: the name from the first row of the loaded
    ''' study, returned as Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim ServicioSGR As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = ServicioSGR.CargarEstudio(idEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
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
    ''' Appends the name from the first row of the acquired-licence data to the licence caption,
    ''' separated by a space.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim ServicioConfiguracionEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoLicenciaEmpresa As New DaoEmpresa()
        Dim dsLicencia = daoLicenciaEmpresa.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function


    ''' <summary>
    ''' Protection-quality captions run from Apropiada down to MuyDeficiente in the functions that
    ''' follow.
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
    ''' Risk-level captions follow, from Extremo down to Bajo; this one reads the lowercase
    ''' "extremo" resource.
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
