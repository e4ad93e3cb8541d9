Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Processing


''' <summary>
''' Subreporte consolidado por Area
''' </summary>
''' <remarks></remarks>
Partial Public Class SubReporteResultadosEvaluacionConsolidadoporArea

    Inherits Telerik.Reporting.Report 'Don't forget to change class defined in Designer as well
#Region "Constructor"
    ''' <summary>
    ''' Report expressions call the Public Shared functions of this class by name, such as
    ''' =PEEtapa5() and =Resultados(). Renaming one breaks the matching expression in the designer
    ''' file.
    ''' </summary>
    Public Sub New()
        ' Required for telerik Reporting designer support
        InitializeComponent()

        'This line turns off the default data binding (known as smart binding), in favor of manual data binding. 
        Me.DataSource = Nothing


    End Sub
#End Region


#Region "Propiedades navegador"
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Obtiene o establece el identificador de la empresa.
    ''' </summary>
    ''' <value>El identificador de la empresa es de tipo Integer</value>
    ''' <returns>Retorna el identificador de la empresa</returns>
    ''' <remarks>Retorna el identificador de la empresa tipo Integer.</remarks>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the backing field. If the parameter lookup
            ' throws, the property keeps its previous value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Se inicializa los parámetros del reporte de acuerdo al idEmpresa
    ''' </summary>
    ''' <param name="IdEmpresa">El identificador de la empresa es de tipo Integer</param>
    ''' <remarks></remarks>

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The designer declares this parameter as Integer, and the subreports receive it through
        ' =Parameters.IdEmpresa.
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Obtiene el nombre de la empresa activa.
    ''' </summary>
    ''' <param name="IdEmpresa">El identificador de la empresa es de tipo Integer</param>
    ''' <value>Ninguno</value>
    ''' <returns>Retorna el nombre de la empresa</returns>
    ''' <remarks>Obtiene el nombre de la empresa activa y índica de donde se esta obteniendo la consulta.</remarks>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        ' Only the first company row is read, so an unknown id raises an error rather than
        ' returning an empty name.
        Dim configEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configEmpresas.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Llama el recurso del archivo Idioma para mostrar datos en el reporte de pagina.
    ''' </summary>
    ''' <value>Ninguno</value>
    ''' <returns>Retorna el valor del recurso.</returns>
    ''' <remarks></remarks>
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

    Private _IdSitio As String
    ''' <summary>
    ''' Obtiene o establece el identificador del sitio. 
    ''' </summary>
    ''' <value>El identificador del sitio, es de tipo String.</value>
    ''' <returns>Valor de String</returns>
    ''' <remarks>Retorna el valor del identificador del sitio que se obtiene de la propiedad.</remarks>
    Public Property IdSitio() As String
        Get
            Return _IdSitio
        End Get
        Set(ByVal Value As String)

            InicializarSitio(Value)
            Me._IdSitio = Value
        End Set
    End Property
    ''' <summary>
    ''' Se inicializa los parámetros del reporte de acuerdo al idSitio
    ''' </summary>
    ''' <param name="IdSitio">El identificador del sitio es de tipo String</param>
    ''' <remarks></remarks>
    Protected Sub InicializarSitio(ByVal IdSitio As String)
        ReportParameters("IdSitio").Value = IdSitio
    End Sub

    Private _idEtapa As String
    ''' <summary>
    ''' Obtiene o establece la Etapa seleccionada por el usuario.
    ''' </summary>
    ''' <value>El valor de la etapa es de tipo String.</value>
    ''' <returns>Retorna el Id de la etapa seleccionada </returns>
    ''' <remarks>Retorna el valor de la etapa seleccionada.</remarks>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    ''' <summary>
    ''' Se inicializa los parámetros del reporte de acuerdo al idEtapa
    ''' </summary>
    ''' <param name="IdEtapa">El identificador de la Etapa es de tipo String</param>
    ''' <remarks></remarks>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Private _idEstudio As Integer
    ''' <summary>
    '''  Propiedad que obtiene o establece el identificador del estudio.
    ''' </summary>
    ''' <value>El identificador estudio, es de tipo Integer.</value>
    ''' <returns>Retorna el valor del identificador</returns>
    ''' <remarks>Retorna el identificador del estudio del reporte.</remarks>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Se inicializa los parámetros del reporte de acuerdo al idEstudio
    ''' </summary>
    ''' <param name="IdEstudio">El identificador del estudio es de tipo Integer</param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _nivelInforme As String

    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivelInforme(value)
            _nivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivelInforme(ByVal NivelInforme As String)
        ' The value is passed to the audit-opinion subreport and to VerNivelInforme for the
        ' section title.
        ReportParameters("NivelInforme").Value = NivelInforme
    End Sub
    ''' <summary>
    ''' Obtiene el nombre del estudio activo.
    ''' </summary>
    ''' <param name="IdEstudio"></param>
    ''' <value>Ninguno</value>
    ''' <returns>Retorna el nombre del estudio</returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        ' Only the first study row is read, so an unknown id raises an error.
        Dim estudioNivelUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = estudioNivelUno.CargarEstudio(IdEstudio)
        NombreEstudioActual = dsEstudio.TblEstudio(0).nombreEstudio
    End Function
#End Region
#Region "Propiedades Etapa"

    Public Shared Function ReporteResultadosEvaluacionporArea() As String
        Return My.Resources.Idioma.ResumenporAreaConsolidado
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPcontrolesVerificados
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.CumplimientoPorcent
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function
    ''' <summary>
    ''' Convierte el promedio del riesgo residual en un rango para mostrar el color del texto que lo contiene en el reporte.
    ''' </summary>
    ''' <param name="PromedioCumplimiento"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CalcularPromedioRiesgoResidualPruebas(ByVal PromedioCumplimiento As Integer) As Integer
        ' Maps an average compliance percentage to a residual-risk band, best first: above 80 is
        ' 1, 61–80 is 2, 41–60 is 3, 21–40 is 4 and 0–20 is 5. A
        ' value below 0 or above 100 matches no branch and returns 0. Example: 75 gives 2.
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            CalcularPromedioRiesgoResidualPruebas = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            CalcularPromedioRiesgoResidualPruebas = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            CalcularPromedioRiesgoResidualPruebas = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            CalcularPromedioRiesgoResidualPruebas = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            CalcularPromedioRiesgoResidualPruebas = 5
        End If
    End Function
    ''' <summary>
    ''' Convierte el promedio del valor de la protección existente en un rango para mostrar el color del texto que lo contiene en el reporte.
    ''' </summary>
    ''' <param name="PromedioCumplimiento"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CalcularPromedioProteccionExistentePruebas(ByVal PromedioCumplimiento As Integer) As Integer
        ' Same bands as the residual-risk mapping, but 0–20 gets its own band 5, so the result is
        ' 1–5. A value outside 0–100 returns 0. Example: 15 gives 5, while the residual-risk
        ' mapping gives 4.
        If PromedioCumplimiento > 80 And PromedioCumplimiento <= 100 Then
            CalcularPromedioProteccionExistentePruebas = 1
        ElseIf PromedioCumplimiento > 60 And PromedioCumplimiento <= 80 Then
            CalcularPromedioProteccionExistentePruebas = 2
        ElseIf PromedioCumplimiento > 40 And PromedioCumplimiento <= 60 Then
            CalcularPromedioProteccionExistentePruebas = 3
        ElseIf PromedioCumplimiento > 20 And PromedioCumplimiento <= 40 Then
            CalcularPromedioProteccionExistentePruebas = 4
        ElseIf PromedioCumplimiento >= 0 And PromedioCumplimiento <= 20 Then
            CalcularPromedioProteccionExistentePruebas = 5
        End If
    End Function
    Public Shared Function PromedioPEE5(ByVal promedio As Integer, ByVal idEmpresa As Integer) As String

        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(promedio, idEmpresa)
        ' Takes the rounded average of valorProteccion for the company. Only the first returned
        ' row is shown, as "value - text".
        Return ds.Tables(0).Rows(0).Item("valorProteccion") & " - " & ds.Tables(0).Rows(0).Item("proteccionExistente")

    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    ''' <summary>
    ''' Toma como parametro el promedio de los porcentajes de cumplimiento de las areas y el administrador de la
    ''' base de datos devuelve con que color se debe resaltar el promedio con respecto al promedio del modelo:
    ''' que resulto en el sitio con esa área.
    ''' </summary>
    ''' <param name="promedioCumplimiento">promedio de los porcentajes de cumplimiento de las areas</param>
    ''' <returns>valor del color y nombre explicativo del mismo</returns>
    ''' <remarks></remarks>
    Public Shared Function PromedioPEE6(ByVal promedioCumplimiento As Integer) As String

        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        Dim idProteccion As Integer
        ' The argument comes from CInt(Avg(...)) in the group footer, and CInt rounds halves to
        ' even. Example: an average of 80.5 becomes 80, which falls in band 2, not band 1.
        idProteccion = CalcularPromedioProteccionExistentePruebas(promedioCumplimiento)
        ' The residual-risk lookup calls this same query but reads the idRiesgoResidual and
        ' textoRR columns instead of these two.
        ds = dao.ConsultarColorYTextoCumplimientoControles(idProteccion)
        ' Only the first row is read, so an empty result raises an error while the footer renders.
        Return ds.Tables(0).Rows(0).Item("idProteccionExistente") & " - " & ds.Tables(0).Rows(0).Item("textoPE")


    End Function

    Public Shared Function PromedioRRE6(ByVal promedioCumplimiento As Integer) As String

        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        Dim idRiesgoResidual As Integer
        ' The band id, 1–4, is passed to the same query the protection lookup uses.
        idRiesgoResidual = CalcularPromedioRiesgoResidualPruebas(promedioCumplimiento)
        ds = dao.ConsultarColorYTextoCumplimientoControles(idRiesgoResidual)
        Return ds.Tables(0).Rows(0).Item("idRiesgoResidual") & " - " & ds.Tables(0).Rows(0).Item("textoRR")


    End Function


    Public Shared Function Promedio() As String
        Return My.Resources.Idioma.Promedio
    End Function

    Public Shared Function PC() As String
        Return My.Resources.Idioma.PorcentajeConfiabilidad
    End Function

    Public Shared Function Amenazas() As String
        Return My.Resources.Idioma.Amenazas
    End Function

    Public Shared Function Resultados() As String
        Return My.Resources.Idioma.ResultadosPruebas
    End Function

    Public Shared Function Resumen() As String
        Return My.Resources.Idioma.ResumenCumplimientoControlesXareaConsolidado
    End Function

    Public Shared Function VerNivelInforme(ByVal Nivel As String) As String
        VerNivelInforme = ""

        ' The match is case-sensitive. Any code other than SA, AS or AC, including Nothing, yields
        ' an empty string, and the header then ends in " - ".
        Select Case Nivel
            Case "SA"
                VerNivelInforme = My.Resources.Idioma.PorSitiosAmenazas
            Case "AS"
                VerNivelInforme = My.Resources.Idioma.PorAreasySitios
            Case "AC"
                VerNivelInforme = My.Resources.Idioma.CosnsolidaAreas
        End Select

    End Function

#End Region

#Region "Origen de datos"

    Private Sub SubReporteResultadosEvaluacionConsolidadoporArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' Parameter values are read from the processing instance, which holds the values passed in
        ' for this run. The definition-time properties are not used here.
        Dim processingReport As Telerik.Reporting.Processing.Report = sender
        Dim IdEstudio As Integer = CInt(processingReport.Parameters("IdEstudio").ToString)
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString

        Dim dao As New audDaoResultadosEvaluacionCumplimientoConsolidaArea
        Dim ds As DataSet = dao.ResultadosResumenporAreaConsolidado(IdEstudio, IdEtapa, CInt(IdEmpresa), "")

        ' The rows are merged into a table named "Table" so that the table name matches the
        ' DataMember set below.
        Dim newTable As DataTable = New DataTable("Table")

        ' Only the first table of the result set is used.
        newTable.Merge(ds.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = newTable


    End Sub

#End Region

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

    Public Shared Function Licencia() As String
        Dim configEmpresas As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)


        Dim dao As New DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida

        ' The company name is taken from the first row of the acquired-licence query and appended
        ' after the localized label.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
