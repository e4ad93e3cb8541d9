' Builds a Telerik report that shows a risk matrix for one study category, listing threats by
' inherent risk and existing protection and colouring each matrix cell. The company, category and
' study setters store each value in a private field and copy it into the report parameter of the
' same name. When Telerik raises NeedDataSource, the handler reads those fields to load the matrix
' rows, binds them as "Table", then fetches the company's traffic-light configuration and passes
' it to PintarMatriz. PintarMatriz uses ColorFondo to turn colour names into cell backgrounds. The
' many shared functions return resource captions or look up names and threat ids through the
' service locator.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing


Partial Public Class ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorCategoria
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only when the report has no DataSource, so clearing it
        ' here makes the handler below supply the data at render time.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field. The data handler reads the field through
            ' the property, so changing only the "IdEmpresa" report parameter would not change
            ' which company's method is loaded.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idCategoria As Integer
    Public Property IdCategoria() As Integer
        Get
            Return _idCategoria
        End Get
        Set(ByVal value As Integer)
            ' The category id set here is passed to the matrix query in NeedDataSource.
            InicializarCategoria(value)
            _idCategoria = value
        End Set
    End Property
    Protected Sub InicializarCategoria(ByVal IdCategoria As Integer)
        Me.ReportParameters("IdCategoria").Value = IdCategoria
    End Sub
    ''' <summary>
    ''' Returns Object because no return type is declared. It takes the name from the first row of
    ''' the loaded company, so an empty result makes the row indexing fail.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As Configuracion.IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim resultado As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        Return resultado.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' These caption functions read My.Resources.Idioma, so the text follows the culture that the
    ''' resources resolve for the current thread.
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
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The study id stored here is the first argument of the matrix query in
            ' NeedDataSource.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Like obtenerNombreEstudio further down, this loads the study and returns the name from its
    ''' first row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim resultado As DsEstudio
        resultado = servicio.CargarEstudio(IdEstudio)
        Return resultado.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria() As String
        Return My.Resources.Idioma.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria
    End Function
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    ''' <summary>
    ''' Returns the RiesgoInherente resource, not a resource named after the function.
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
    ''' Lists the threat ids in one matrix cell. The service receives the category first, then the
    ''' risk and protection coordinates. For rows with idAmenaza 4, 7 and 9 the result is " 4,  7,
    ''' 9": a leading space, then a comma and two spaces before each later id. No rows gives an
    ''' empty string.
    ''' </summary>
    Public Shared Function Amenazas(ByVal RiesgoAntesControles As Integer, ByVal ProteccionExistente As Integer, ByVal idEstudioCategoria As Integer) As String
        Dim servicio As ISistemaGestionRiesgosEtapaCuatro
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim resultado As DsEstudioAmenaza
        resultado = servicio.ConsultarAmenazasDeCategoriaPorCeldaSemaforoSAPE(idEstudioCategoria, RiesgoAntesControles, ProteccionExistente)
        Dim amenaza As String
        amenaza = ""
        Dim fila As DsEstudioAmenaza.TblEstudioAmenazaRow
        For Each fila In resultado.TblEstudioAmenaza.Rows
            ' Only the first row can see an empty accumulator, because the first append already
            ' adds a leading space.
            If amenaza = "" Then
                amenaza = " " & fila.idAmenaza
            Else
                amenaza = amenaza & ",  " & fila.idAmenaza
            End If
        Next
        Return amenaza
    End Function
    
    Private Sub ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim daoEstudioAmenaza As IDaoEstudioAmenazaControl
        daoEstudioAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)
        ' The sender is the processing instance of the report. Its DataSource is set here so that
        ' the report definition keeps a null DataSource and the event fires again on the next
        ' render.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim baseDatos As IDataBase
        baseDatos = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Merging into a new table named "Table" makes the bound table's name match the DataMember
        ' set just below. The query takes an empty string as its second argument.
        Dim tablaMatriz As New DataTable("Table")
        tablaMatriz.Merge(daoEstudioAmenaza.ReporteProteccionExistenteYRiesgoResidualSAPEPorCategoria(IdEstudio, "", IdCategoria).Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tablaMatriz
        Dim servicio As Configuracion.IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        ' The company's method id selects which traffic-light rows apply. The two zero arguments
        ' are passed unchanged to ConsultarSemaforo.
        Dim resultado As DsEmpresa = servicio.ObtenerNombreMetodoPorEmpresa(IdEmpresa)
        Dim Semaforo As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoSemaforo()
        Dim ResultadoSemaforo As DataSet = Semaforo.ConsultarSemaforo(resultado.TblEmpresa(0).idMetodo, 0, 0)
        ' Only the colours are set here; the cell contents come from the report's own bindings.
        PintarMatriz(ResultadoSemaforo.Tables(0))
    End Sub
    ''' <summary>
    ''' Maps each traffic-light row to one cell of a 5-column grid. ejeX selects the column (1 to
    ''' 5). ejeY values 1, 2 and 3 select the txt3_, txt2_ and txt1_ rows, so the vertical order is
    ''' reversed, and ejeY 4 selects the separate TextBox19/21/24/25/26 cells. For example, ejeX=2,
    ''' ejeY=1, color "rojo" paints txt3_2 red. Coordinates outside these ranges are ignored, and a
    ''' later row for the same cell overwrites an earlier one.
    ''' </summary>
    Private Sub PintarMatriz(ByVal Semaforo As DataTable)
        Dim fila As DataRow
        For Each fila In Semaforo.Rows
            ' fila("ejeX") is an Object, so each Case comparison converts it to a number at run
            ' time.
            Select Case fila("ejeX")
                Case 1
                    Select Case fila("ejeY")
                        Case 1
                            ' fila("color") is converted to String for ColorFondo, so a DBNull
                            ' colour throws an InvalidCastException.
                            CType(Me.txt3_1, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            CType(Me.txt2_1, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            CType(Me.txt1_1, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            CType(Me.TextBox19, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 2
                    Select Case fila("ejeY")
                        Case 1
                            CType(Me.txt3_2, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            CType(Me.txt2_2, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            CType(Me.txt1_2, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            CType(Me.TextBox21, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 3
                    Select Case fila("ejeY")
                        Case 1
                            CType(Me.txt3_3, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            CType(Me.txt2_3, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            CType(Me.txt1_3, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            CType(Me.TextBox24, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
                Case 4
                    Select Case fila("ejeY")
                        Case 1
                            CType(Me.txt3_4, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            CType(Me.txt2_4, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            CType(Me.txt1_4, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            CType(Me.TextBox25, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                
                    End Select
                Case 5
                    Select Case fila("ejeY")
                        Case 1
                            CType(Me.txt3_5, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 2
                            CType(Me.txt2_5, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 3
                            CType(Me.txt1_5, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                        Case 4
                            CType(Me.TextBox26, TextBox).Style.BackgroundColor = ColorFondo(fila("color"))
                    End Select
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Turns the four colour names into System.Drawing colours. Any other text returns a new Color
    ''' structure, which equals Color.Empty, instead of raising an error.
    ''' </summary>
    Private Function ColorFondo(ByVal Fondo As String) As System.Drawing.Color
        Dim colorDefecto As New System.Drawing.Color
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
        Return colorDefecto
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Matches NombreEstudioActual: loads the study through the stage-one service and returns the
    ''' first row's name, failing on an empty result.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim resultado As DsEstudio
        resultado = servicio.CargarEstudio(idEstudio)
        Return resultado.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function   
    ''' <summary>
    ''' Returns the ModuloAuditoria resource, not a resource called ModuloDato.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function   
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Joins the licence caption, a space and the nombreEmpresa of the first row returned by
    ''' LicenciaAdquirida. The value is read directly from a DAO, not through the configuration
    ''' service.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa
        servicioConfiguracion = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim licenciaEmpresa As DataSet
        licenciaEmpresa = dao.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia & " " & licenciaEmpresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function
    ''' <summary>
    ''' This function and the four after it return the captions for the five grades Apropiada,
    ''' Mejorable, Insuficiente, Deficiente and MuyDeficiente.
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
    ''' Reads the lowercase "extremo" resource entry. Together with Alto, Moderado and Bajo it
    ''' supplies the four risk-level captions.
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
