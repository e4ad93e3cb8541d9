Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Telerik.Reporting.Processing
Imports System.Data
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class ControlesSeleccionadosxTecnicaSeleccionada
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource stays empty so the report raises NeedDataSource on every render, and the rows
    ''' are loaded there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        'No set any data source if no parameters are provided
        Me.DataSource = Nothing
    End Sub

    'Declaro la variable 
    Dim _idEstudio As Integer
    ''' <summary>
    ''' The setter writes the report parameter that the header reads as Parameters.idEstudio,
    ''' and also the field that NeedDataSource queries with. Setting only the parameter leaves
    ''' the rows loaded for study 0.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            'Invoco a la funcion
            InicializarEstudio(value)
            'Establezco el valor de la variable
            _idEstudio = value
        End Set
    End Property

    'Funcion que establece el valor inicial del reporte
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        'Inicializo el parametro con un valor "IdEstudio" de mi reporte
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    'Declaro la variable 
    Dim _idEmpresa As Integer
    ''' <summary>
    ''' Mirrors the value into the IdEmpresa report parameter, the same way IdEstudio does.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            'Invoco a la funcion
            InicializarEmpresa(value)
            'Establezco el valor de la variable
            _idEmpresa = value
        End Set
    End Property

    'Funcion que establece el valor inicial del reporte
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        'Inicializo el parametro con un valor "IdEmpresa" de mi reporte
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Funcion que carga el nombre del estudio para mi reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        'Creo mi objeto 
        Dim dataSet As DsEstudio

        'ObjEjecucionAdapter
        Dim dao As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        'Cargo mi tabla
        dataSet = dao.CargarEstudio(idEstudio)

        ' Takes the first study row, so an id with no study throws here while the header
        ' renders.
        Return dataSet.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Funcion que carga el nombre de la empresa para mi reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        'Creo mi objeto 
        Dim dataSet As DsEstudio

        'ObjEjecucionAdapter
        Dim dao As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        'Cargo mi tabla
        dataSet = dao.CargarEstudio(idEstudio)

        ' The company name comes from the study row, so this takes the study id rather than a
        ' company id.
        Return dataSet.TblEstudio(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' Funcion que establece el Idioma para el reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Pagina() As String
        ' These Shared functions are called by name from designer expressions such as
        ' "=Pagina() + PageNumber", so renaming one breaks that expression only at render
        ' time.
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function

    Public Shared Function Control() As String
        Return My.Resources.Idioma.Control
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReportecontrolesporTecnica() As String
        Return My.Resources.Idioma.ControlesXTecnica
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Requerimiento() As String
        Return My.Resources.Idioma.ReqArchivoPermanente
    End Function

    Public Shared Function Tipo() As String
        Return My.Resources.Idioma.Tipo
    End Function

    Public Shared Function Clase() As String
        Return My.Resources.Idioma.Clase
    End Function

    Public Shared Function Frecuencia() As String
        Return My.Resources.Idioma.Frecuencia
    End Function

    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function


    ''' <summary>
    ''' Funcion que carga la informacion al reporte
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ControlesSeleccionadosXTecnicaSeleccionada_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        'Creo mi objeto 
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        'Creo mi objeto DAO 
        Dim objDao As New audDaoControlesE6yE7
        Dim objDataSet As DataSet

        'Cargo mi tabla
        objDataSet = objDao.ControlesPruebasdeCumplimientoXTecnica(IdEstudio)

        ' Merge copies the schema and rows into a table named "Table", so the DataMember below
        ' matches whatever name the query gives its first table.
        Dim dtTable As DataTable = New DataTable("Table")
        dtTable.Merge(objDataSet.Tables(0))
        processingReport.DataMember = "Table"
        'Cargo la informacion a mi reporte
        processingReport.DataSource = dtTable

    End Sub


    ''' <summary>
    ''' Runs the same query as NeedDataSource, so callers can skip an empty report. Only the
    ''' first table is checked, and the query is repeated when the report renders.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim EjecucionAdapter As New audDaoControlesE6yE7
        Dim objEjecucion As DataSet
        objEjecucion = EjecucionAdapter.ControlesPruebasdeCumplimientoXTecnica(IdEstudio)
        ' Zero rows gives False, and any row at all gives True.
        If (objEjecucion.Tables(0).Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Funcion que establece los parametros e informacion al panel pie
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim configuracion As LogicaNegocio.Configuracion.IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim objDao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim objDataSet As DataSet

        objDataSet = objDao.LicenciaAdquirida()

        ' The first row of the license query supplies the company name, and no row throws
        ' here. With "Licencia" as the resource text and a name of "ACME", the footer reads
        ' "Licencia ACME".
        Return My.Resources.Idioma.Licencia + " " & objDataSet.Tables(0).Rows(0)("nombreEmpresa")
    End Function


End Class
