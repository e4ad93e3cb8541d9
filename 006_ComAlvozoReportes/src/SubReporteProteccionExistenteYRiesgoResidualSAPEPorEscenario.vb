' Builds a report that lists, for each risk scenario of a study, the existing protection and the
' residual risk. It also colours a five-by-four grid of cells from a traffic-light table
' configured for the company's method. Setting IdEmpresa or IdEstudio writes the value into a
' report parameter. At render time the NeedDataSource handler reads IdEstudio, IdEmpresa and
' IdEtapa back from the processing report, loads the scenario rows, copies an audit opinion into
' each row, binds the result, and then calls PintarMatriz. The many shared functions return
' localized text from the Idioma resources or look up names by id, and Amenazas joins threat names
' into one string.
Imports System.Drawing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.LocalizadorServicios
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Partial Public Class SubReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario

    ''' <summary>
    ''' These backing fields only echo what the properties were given; the data load reads the
    ''' report parameters instead, so changing a field directly does not change what is loaded.
    ''' </summary>
    Dim _idEmpresa As Integer
    Dim _idEstudio As Integer

    Public Sub New()
        InitializeComponent()
        ' With no data source assigned, Telerik raises NeedDataSource when the report is
        ' processed, which is where the handler below supplies the data.
        DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Set(ByVal IdEmpresa As Integer)
            ' The parameter is written before the field is stored; the NeedDataSource handler
            ' reads only the parameter, so storing just the field would leave the loaded data
            ' unchanged.
            InicializarEmpresa(IdEmpresa)
            _idEmpresa = IdEmpresa
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Takes the name from the first row of the company dataset, so an id with no rows fails on the
    ''' row-0 index. With no As clause, the function returns Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim empresa As IConfiguracionEmpresa
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = empresa.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Pagina = My.Resources.Idioma.Pagina
    End Function

    Public Shared Function OpinionEspecifica() As String
        OpinionEspecifica = My.Resources.Idioma.OpinionEspecificaCI
    End Function

    Public Shared Function NombreEmpresa() As String
        NombreEmpresa = My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        NombreEstudio = My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        NombreEstudioCompleto = My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Public Shared Function EscenariodeRiesgo() As String
        EscenariodeRiesgo = My.Resources.Idioma.EscenariodeRiesgo
    End Function

    Public Property IdEstudio() As Integer
        Set(ByVal IdEstudio As Integer)
            InicializarEstudio(IdEstudio)
            _idEstudio = IdEstudio
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Gets the study name from the first row of the loaded study; an unknown id fails on the row-0
    ''' index.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sgr As ISistemaGestionRiesgosEtapaUno
        Dim estudio As DsEstudio
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = sgr.CargarEstudio(IdEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario() As String
        ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario = My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario
    End Function

    Public Shared Function IdAmenaza() As String
        IdAmenaza = My.Resources.Idioma.IdAmenaza
    End Function

    ''' <summary>
    ''' The RiesgoAntesControles label is read from the RiesgoInherente resource, not from a
    ''' resource of the same name.
    ''' </summary>
    Public Shared Function RiesgoAntesControles() As String
        RiesgoAntesControles = My.Resources.Idioma.RiesgoInherente
    End Function

    Public Shared Function ProteccionExistente() As String
        ProteccionExistente = My.Resources.Idioma.ProteccionExistente
    End Function

    Public Shared Function RiesgoResidual() As String
        RiesgoResidual = My.Resources.Idioma.RiesgoResidual
    End Function

    Public Shared Function NombreAmenaza() As String
        NombreAmenaza = My.Resources.Idioma.NombreAmenaza
    End Function

    Public Shared Function Valor() As String
        Valor = My.Resources.Idioma.Valor
    End Function


    ''' <summary>
    ''' Asks the DAO for threats that match a before-controls risk level, a protection level, a
    ''' scenario and a study. It then joins the first column of every returned row; for rows A, B, C
    ''' the result is " A,  B,  C", and no rows gives an empty string.
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEscenario As Integer, ByVal IdEstudio As Integer) As String
        Dim dt As DataTable
        Dim daoAmenazas As IDaoEstudioAmenazaControl
        Dim db As IDataBase
        daoAmenazas = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        dt = daoAmenazas.ConsultaAmenazasPorEscenarioRiesgoProteccion(RiesgoAntesControles, ProteccionExistente, idEscenario, IdEstudio)

        Dim lista As String
        lista = ""
        For Each dr As DataRow In dt.Rows
            ' The first name gets one leading space instead of a separator; later names are
            ' prefixed with a comma and two spaces.
            If lista = "" Then
                lista = " " & dr(0)
            Else
                lista = lista & ",  " & dr(0)
            End If

        Next

        Return lista


    End Function

    ''' <summary>
    ''' Runs once per render because the constructor left DataSource empty. The scenario data must
    ''' be bound to the processing report before the grid colours are applied.
    ''' </summary>
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim daoAmenazas As IDaoEstudioAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        Dim db As IDataBase
        Dim semaforo As Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR.DaoSemaforo

        Dim dsSemaforo As DataSet
        Dim dsEstudioEscenario As DataSet

        ' Parameters are read from the processing instance, so they hold the values in effect for
        ' this render rather than those on the definition object.
        Dim processingReport As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim empresa As IConfiguracionEmpresa

        Dim idEstudioParam As String
        Dim idEmpresaParam As String
        Dim idEtapa As String
        Dim ds As DsEmpresa
        ' All three parameters are carried as strings; IdEmpresa is converted back with CInt
        ' further down, so a non-numeric value throws there.
        idEstudioParam = processingReport.Parameters("IdEstudio").ToString()
        idEmpresaParam = processingReport.Parameters("IdEmpresa").ToString()
        idEtapa = processingReport.Parameters("IdEtapa").ToString()

        dsEstudioEscenario = daoAmenazas.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(idEstudioParam, "")

        Dim opinion As audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        opinion = New audEjecutarAuditoria.audDaoOpinionAuditorControlInterno()
        Dim dsOpinion As DataSet
        ' For each scenario row, opinions of type "P" are fetched for that scenario. If several
        ' rows return, the inner loop lets the last opinion win; if none return, the row keeps its
        ' loaded value. The scenario table must already have an "opinion" column.
        For Each dr As DataRow In dsEstudioEscenario.Tables(0).Rows
            dsOpinion = opinion.ConsultaropinionControlInterno(idEtapa, idEstudioParam, "P", dr("idEscenario"), 0, 0, "")
            For Each dro As DataRow In dsOpinion.Tables(0).Rows
                dr("opinion") = dro("opinion")
            Next
        Next
        Dim dt As DataTable
        ' Merging into a new table named "Table" brings across both schema and rows, and the name
        ' matches the DataMember set on the next line.
        dt = New DataTable("Table")
        dt.Merge(dsEstudioEscenario.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The traffic-light configuration is keyed by the method id stored in the first row of
        ' this company's dataset.
        ds = empresa.ObtenerNombreMetodoPorEmpresa(CInt(idEmpresaParam))

        semaforo = New Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR.DaoSemaforo()
        dsSemaforo = semaforo.ConsultarSemaforo(ds.TblEmpresa(0).idMetodo, 0, 0)
        PintarMatriz(dsSemaforo.Tables(0))

    End Sub


    ''' <summary>
    ''' ejeX 1 to 5 picks the grid column. ejeY 1 to 3 picks the row in reverse order: ejeY 1 maps
    ''' to txt3_, and ejeY 3 maps to txt1_. ejeY 4 maps to the separately named TextBox cell of that
    ''' column. For example, ejeX 2, ejeY 1 with "rojo" turns txt3_2 red. Any axis value outside
    ''' these ranges leaves the grid untouched.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        For Each dr As DataRow In Semaforo.Rows
            Select Case dr("ejeX")

                Case 1
                    Select Case dr("ejeY")

                        Case 1
                            txt3_1.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 2
                            txt2_1.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 3
                            txt1_1.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 4
                            TextBox19.Style.BackgroundColor = ColorFondo(dr("color"))

                    End Select

                Case 2


                    Select Case dr("ejeY")

                        Case 1
                            txt3_2.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 2
                            txt2_2.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 3
                            txt1_2.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 4
                            TextBox21.Style.BackgroundColor = ColorFondo(dr("color"))

                    End Select


                Case 3

                    Select Case dr("ejeY")

                        Case 1
                            txt3_3.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 2
                            txt2_3.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 3
                            txt1_3.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 4
                            TextBox24.Style.BackgroundColor = ColorFondo(dr("color"))

                    End Select

                Case 4

                    Select Case dr("ejeY")
                        Case 1
                            txt3_4.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 2
                            txt2_4.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 3
                            txt1_4.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 4
                            TextBox25.Style.BackgroundColor = ColorFondo(dr("color"))

                    End Select


                Case 5
                    Select Case dr("ejeY")

                        Case 1
                            txt3_5.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 2
                            txt2_5.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 3
                            txt1_5.Style.BackgroundColor = ColorFondo(dr("color"))

                        Case 4
                            TextBox26.Style.BackgroundColor = ColorFondo(dr("color"))
                    End Select

            End Select
        Next
    End Sub

    ''' <summary>
    ''' Maps the four lowercase colour names to drawing colours. Any other text falls through and
    ''' returns the default Color value, which leaves that cell with an empty background colour.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As Color

        Dim resultado As Color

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

        Return resultado
    End Function

    ''' <summary>
    ''' Like the label functions above, this one only returns resource text and touches no report
    ''' state.
    ''' </summary>
    Public Shared Function Auditoria() As String
        Auditoria = My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Does the same lookup as NombreEstudioActual, and has the same row-0 requirement.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim sgr As ISistemaGestionRiesgosEtapaUno
        Dim estudio As DsEstudio
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = sgr.CargarEstudio(idEstudio)
        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Modulo() As String
        Modulo = My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        ModuloDato = My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaReporte() As String
        FechaReporte = My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Appends the nombreEmpresa of the first row returned by LicenciaAdquirida. That name comes
    ''' from the licence record, not from the company id set on this report, and an empty result
    ''' fails on the row-0 index.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim empresa As IConfiguracionEmpresa
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()

        Dim data As DataSet
        data = daoEmpresa.LicenciaAdquirida()

        Licencia = My.Resources.Idioma.Licencia & " " & data.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

    ''' <summary>
    ''' These five functions return the control-rating labels, from Apropiada through MuyDeficiente.
    ''' </summary>
    Public Shared Function Apropiada() As String
        Apropiada = My.Resources.Idioma.Apropiada
    End Function

    Public Shared Function Mejorable() As String
        Mejorable = My.Resources.Idioma.Mejorable
    End Function

    Public Shared Function Insuficiente() As String
        Insuficiente = My.Resources.Idioma.Insuficiente
    End Function

    Public Shared Function Deficiente() As String
        Deficiente = My.Resources.Idioma.Deficiente
    End Function

    Public Shared Function MuyDeficiente() As String
        MuyDeficiente = My.Resources.Idioma.MuyDeficiente
    End Function

    ''' <summary>
    ''' These four functions return the risk-level labels; note that the Extremo text is read from
    ''' the lowercase extremo resource key.
    ''' </summary>
    Public Shared Function Extremo() As String
        Extremo = My.Resources.Idioma.extremo
    End Function

    Public Shared Function Alto() As String
        Alto = My.Resources.Idioma.Alto
    End Function

    Public Shared Function Moderado() As String
        Moderado = My.Resources.Idioma.Moderado
    End Function

    Public Shared Function Bajo() As String
        Bajo = My.Resources.Idioma.Bajo
    End Function

End Class
