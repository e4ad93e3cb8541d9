Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Drawing.Drawing2D
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting.Processing

''' <summary>
''' Reporte con el objetivo y los sitios por área de un estudio
''' </summary>
''' <remarks></remarks>
Partial Public Class IAObjetivoDetalladoArea
    Inherits Telerik.Reporting.Report

#Region "Definicion de Campos"
    ''' <summary>
    ''' Almacena el Identificador de la Empresa, CicloEvaluacion
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Almacena el identificador del Estudio
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEstudio As Integer
    ''' <summary>
    '''  Almacena el identificador del área del Estudio
    ''' </summary>
    ''' <remarks></remarks>
    Private _idEstudioArea As Integer

    ''' <summary>
    ''' Kept as text because Objetivo compares the stage with a string literal, and leading zeros
    ''' must survive.
    ''' </summary>
    Private _idEtapa As String

    Private _idSitio As Integer

    Private _idNivel As String

#End Region

#Region "Inicializacion o carga del reporte"
    ''' <summary>
    ''' InitializeComponent must run before any property setter, because it registers the report
    ''' parameters the setters write to.
    ''' </summary>
    Sub New()
        ' constructor del reporte
        MyBase.New()

        'Esta llamada es exigida por el Diseñador de Telerik Reporting.
        InitializeComponent()

    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Propiedad que contiene el Valor del parámetro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEmpresa() As Integer
        Get
            ' Each setter writes the report parameter first and the field second. If the parameter
            ' lookup throws, the field keeps its old value.
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Actualiza los parámetros de reporte
            InicializarEmpresa(value)

            ' Guarda el valor del parámetro
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad que contiene el Valor del parámetro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Actualiza los parámetros de reporte
            InicializarEstudio(value)

            ' Guarda el valor del parámetro
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Propiedad que contiene el Valor del parámetro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            ' Actualiza los parámetros de reporte
            InicializarEstudioArea(value)

            ' Guarda el valor del parámetro
            _idEstudioArea = value
        End Set
    End Property

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' Actualiza los parámetros de reporte
            InicializarEtapa(value)

            ' Guarda el valor del parámetro
            _idEtapa = value
        End Set
    End Property

    Public Property IdSitio() As Integer
        Get
            Return _idSitio
        End Get
        Set(ByVal value As Integer)
            ' Actualiza los parámetros de reporte
            InicializarSitio(value)

            ' Guarda el valor del parámetro
            _idSitio = value
        End Set
    End Property

    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            ' Actualiza los parámetros de reporte
            InicializarNivel(value)

            ' Guarda el valor del parámetro
            _idNivel = value
        End Set
    End Property

#End Region


#Region "Inicializacion"
    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ' The name must match the parameter registered in InitializeComponent, or the lookup
        ' fails.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="IdEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="IdEstudioArea"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="IdEtapa"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ' IdEtapa and IdNivel are stored as text. Unlike the other parameters, the designer gives
        ' them no Integer type.
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="idSitio"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarSitio(ByVal idSitio As Integer)
        Me.ReportParameters("IdSitio").Value = idSitio
    End Sub

    ''' <summary>
    ''' Funcion que establece el Valor del parámetro
    ''' </summary>
    ''' <param name="IdNivel"></param>
    ''' <remarks></remarks>
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub

#End Region


    ''' <summary>
    ''' Función que retorna el nombre de la empresa vigente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object

        Dim servicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)

        ' Reads row 0 without checking the row count, so the company must exist or this throws.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Función que retorna el texto de página para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function


    ''' <summary>
    ''' Función que retorna el nombre de la Empresa vigente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Función que retorna el nombre del estudio vigente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Función que retorna el nombre del estudio vigente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As Object

        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio = servicioEstudio.CargarEstudio(IdEstudio)

        ' Reads row 0 without checking the row count, so the study must exist or this throws.
        Return dsEstudio.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Función que retorna el Objetivo para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Objetivo(ByVal IdEtapa As String) As String
        ' The stage id is compared as text. Any other value, including Nothing or an empty string,
        ' gets the substantive-test objective.
        If IdEtapa = "040406" Then
            Return My.Resources.Idioma.ObjetivoPruebaCumplimiento
        Else
            Return My.Resources.Idioma.ObjetivoPruebaSustantiva
        End If
    End Function

    ''' <summary>
    ''' Called from a designer expression with the stage, company, study and area parameters. Report
    ''' user functions must stay Public Shared.
    ''' </summary>
    Public Shared Function TextoObjetivo(ByVal Etapa As String, ByVal Empresa As Integer, ByVal Estudio As Integer, ByVal EstudioArea As Integer) As String
        Dim daoCartaEntrega As New audEjecutarAuditoria.audDaoCartaAuditoria
        ' Only the first row of the first table is read. Any other rows returned for the area are
        ' ignored.
        Dim dsCartaEntrega As DataSet = daoCartaEntrega.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, EstudioArea, "AS", "")
        Dim TextoObjetivoPruebas As String = ""

        ' Both an empty result and a null objetivoEvaluacionCI fall back to the same resource
        ' text, so the header is never blank.
        If dsCartaEntrega.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(dsCartaEntrega.Tables(0).Rows(0)("objetivoEvaluacionCI")) Then
                TextoObjetivoPruebas = CType(dsCartaEntrega.Tables(0).Rows(0)("objetivoEvaluacionCI"), String)
            Else
                TextoObjetivoPruebas = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
            End If
        Else
            TextoObjetivoPruebas = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
        End If
        Return TextoObjetivoPruebas
    End Function

    ''' <summary>
    ''' Función que retorna el Titulo Sitio para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function

    ''' <summary>
    ''' Función que retorna el Titulo Area para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    ''' <summary>
    ''' Función que retorna el título del sitio objeto del análisis
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AmenazaObjeto() As String

        ' Supplies the heading shown above the site list in the group header.
        Return My.Resources.Idioma.SitioObjeto

    End Function

    ''' <summary>
    ''' Fills the report with the sites of the study area. Rows are grouped by idArea, and the
    ''' detail rows show idSitio, idArea and nombreArea, so the query must return those columns.
    ''' </summary>
    Protected Sub ObjetivoIADetalladoArea_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedDataSource

        Dim reportProcessing As Processing.Report = CType(sender, Processing.Report)

        ' Código para crear o asignar un origen de datos
        Dim idEstudio As String = reportProcessing.Parameters("IdEstudio").ToString
        ' ToString is called on each parameter value, so every parameter read here must be set
        ' before rendering, including IdEtapa and IdSitio.
        Dim idEmpresa As String = reportProcessing.Parameters("IdEmpresa").ToString
        Dim idEstudioArea As String = reportProcessing.Parameters("IdEstudioArea").ToString
        Dim idEtapa As String = reportProcessing.Parameters("IdEtapa").ToString
        Dim idSitio As String = reportProcessing.Parameters("IdSitio").ToString

        Dim daoInformeAuditoria As New audEtapaSiete.audDaoInformeAuditoria
        ' The company and study ids are converted back to Integer, so a blank or non-numeric
        ' parameter throws here. The area id is passed as text.
        Dim dsInformeAuditoria As DataSet = daoInformeAuditoria.ListaSitioPorArea(CType(idEmpresa, Integer), CType(idEstudio, Integer), idEstudioArea)

        Dim dtInformeAuditoria As New DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a table named "Table".
        ' That name must match the DataMember set below.
        dtInformeAuditoria.Merge(dsInformeAuditoria.Tables(0))

        reportProcessing.DataMember = "Table"

        ' Establece el origen de datos de reporte para este evento
        reportProcessing.DataSource = dtInformeAuditoria

    End Sub

    ''' <summary>
    ''' Función que retorna el Modulo para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Función que retorna el Modulo para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Función que retorna el labe Auditoria para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Función que retorna el labe Fecha de reporte para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Función que retorna el nombre de la Licencia a la cual esta sigueria el sistema
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Licencia() As String
        Dim servicioEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoEmpresa.LicenciaAdquirida

        ' Reads row 0 of the licence data, which must hold at least one row. The column value is
        ' an Object and is joined as text after the label and a space.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
