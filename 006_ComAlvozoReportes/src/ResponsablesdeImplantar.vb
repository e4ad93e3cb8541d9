Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Drawing.Printing

Partial Public Class ResponsablesdeImplantar
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        '
        'Establecemos la fuente de datos en nulo y manejamos 
        ' el evento NeedDataSource, permitiéndonos procesar 
        ' el informe de forma programada.
        '
        Me.DataSource = Nothing

    End Sub

#Region "Parametros"
    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The value goes to the report parameter as well as the field, because the header
            ' expressions read the study id through Parameters.idEstudio while NeedDataSource
            ' reads the field.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el estudio
    ''' </summary>
    ''' <param name="IdEstudio"></param>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The parameter name must match the one declared in InitializeComponent, or the lookup by
        ' name fails.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' As with IdEstudio, the parameter is set before the field; the data query itself
            ' never reads this value.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa la empresa
    ''' </summary>
    ''' <param name="IdEmpresa"></param>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    Dim _tipoSeguimiento As String
    Public Property TipoSeguimiento() As String
        Get
            Return _tipoSeguimiento
        End Get
        Set(ByVal value As String)
            ' Feeds both the query and the choice of upper title in NeedDataSource.
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el tipo de seguimiento
    ''' </summary>
    ''' <param name="TipoSeguimiento"></param>
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    Dim _tipoResponsabilidad As String
    Public Property TipoResponsabilidad() As String
        Get
            Return _tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            ' Passed unchanged to the query in NeedDataSource and in ExisteInfo.
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property
    ''' <summary>
    ''' Inicializa el tipo responsabilidad
    ''' </summary>
    ''' <param name="TipoResponsabilidad"></param>
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub
#End Region

#Region "Obtener Nombres"

    ''' <summary>
    ''' Obtener el nombre del estudio
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' Shared so the report expressions can call it. It loads the whole study on every call,
        ' and obtenerNombreEmpresa loads it again, so one render queries the study twice.
        Dim objSistemaGestionRiesgos As ISistemaGestionRiesgosEtapaUno
        objSistemaGestionRiesgos = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio = objSistemaGestionRiesgos.CargarEstudio(idEstudio)
        ' Takes the first row only, so the id must match at least one study row.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Obtener el nombre de la empresa
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim objSistemaGestionRiesgos As ISistemaGestionRiesgosEtapaUno
        objSistemaGestionRiesgos = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio = objSistemaGestionRiesgos.CargarEstudio(idEstudio)
        ' Same first-row rule as obtenerNombreEstudio, but returns the company column of that row.
        Return dsEstudio.TblEstudio(0).nombreEmpresa
    End Function
#End Region

#Region "Idioma"
    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a la página
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' al identificador
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a la descripción
    ''' </summary>
    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a la fecha de compromiso
    ''' </summary>
    Public Shared Function FechaCompromiso() As String
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a la fecha de compromiso del auditor
    ''' </summary>
    Public Shared Function FechaCompromisoAuditor() As String
        Return My.Resources.Idioma.FechaCompromisoAuditor
    End Function
    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a la fecha de compromiso del supervisor
    ''' </summary>
    Public Shared Function FechaCompromisoSupervisor() As String
        Return My.Resources.Idioma.FechaCompromisoSupervisor
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' a las recomendaciones
    ''' </summary>
    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' al área organizacional
    ''' </summary>
    Public Shared Function Areaorganizacional() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención 
    ''' al responsable
    ''' </summary>
    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.Responsable
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención
    ''' a la auditoria
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención
    ''' a la empresa
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención
    ''' al encabezado del reporte del responsable implantar por area
    ''' de la empresa
    ''' </summary>
    Public Shared Function ReporteResponsablesImplantar() As String
        ' Title of the lower header line, bound through txtTitulo.
        Return My.Resources.Idioma.ResponsablesimplantarporArea
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención al 
    ''' titulo mayor del reporte de responsables de implantar (CI)
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarCI() As String
        ' One of the three upper titles chosen in NeedDataSource by follow-up type.
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesCI
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención al 
    ''' titulo mayor del reporte de responsables de implantar (PC)
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarPC() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPC
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención al 
    ''' titulo mayor del reporte de responsables de implantar (PS)
    ''' </summary>
    Public Shared Function TitMayorReporteResponsablesImplantarPS() As String
        Return My.Resources.Idioma.PlaneacionSeguimientoRecomendacionesPS
    End Function

    ''' <summary>
    ''' Retorna la palabra, que Hace mención a la no existencia de información
    ''' en el reporte.
    ''' </summary>
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function
#End Region

    ''' <summary>
    ''' Programa el reporte asignándole su fuente de datos
    ''' y el titulo según el tipo de seguimiento
    ''' </summary>
    Private Sub ReporteCostosdePersonal_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Pedimos al informe que se genere.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        ' A new data access object is made for each render; nothing is kept between runs.
        Dim objEstadoAuditoria = New audDaoPlanSeguimiento()

        ' The query reads the property backing fields, not the report parameters, so assigning
        ' ReportParameters directly changes only the header expressions and never the rows
        ' fetched.
        Dim dsInfoResponsablesdeImplantar = objEstadoAuditoria.ReporteEncargadosImplantarRecomendacion(IdEstudio, TipoSeguimiento, TipoResponsabilidad)

        ' Only the first table of the result is merged into a new table named "Table"; any further
        ' tables returned by the query are ignored.
        Dim dtInfoResponsablesdeImplantar = New DataTable("Table")
        dtInfoResponsablesdeImplantar.Merge(dsInfoResponsablesdeImplantar.Tables(0))


        ' DataMember has to equal the name given to the DataTable above, or the report finds no
        ' rows.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtInfoResponsablesdeImplantar

        ' Only "CI", "PC" and "PS" set the upper title, compared with exact case; any other value
        ' leaves TxtTitMayor with no value, since the designer gives it none.
        If TipoSeguimiento = "CI" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarCI()
        ElseIf TipoSeguimiento = "PC" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPC()
        ElseIf TipoSeguimiento = "PS" Then
            Me.TxtTitMayor.Value = TitMayorReporteResponsablesImplantarPS()
        End If

    End Sub

    ''' <summary>
    ''' Consulta la base de datos y muestra si hay información de un estudio
    ''' </summary>
    ''' <param name="IdEstudio">Id del estudio</param>
    ''' <param name="TipoSeguimiento">Tipo de seguimiento</param>
    ''' <param name="TipoResponsabilidad">Tipo de responsabilidad</param>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoSeguimiento As String, ByVal TipoResponsabilidad As String)
        Dim objEstadoAuditoria = New audDaoPlanSeguimiento()
        Dim bandera As Boolean

        ' Runs the same query as NeedDataSource, so callers can find out whether the report would
        ' be empty before rendering it.
        Dim dsInfoResponsablesdeImplantar = objEstadoAuditoria.ReporteEncargadosImplantarRecomendacion(IdEstudio, TipoSeguimiento, TipoResponsabilidad)

        ' True when the first table has at least one row; other tables in the result are not
        ' checked.
        If dsInfoResponsablesdeImplantar.Tables(0).Rows.Count > 0 Then
            bandera = True
        Else
            bandera = False
        End If

        Return bandera
    End Function

    ''' <summary>
    ''' Retorna la traducción correspondiente a el modulo de Planeación Auditoría
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Devuelve un mensaje predeterminado a una fila de la base de datos
    ''' </summary>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Retorna de la variable global idioma la palabra hace mención al 
    ''' literal fecha del plan
    ''' </summary>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    ''' <summary>
    ''' Retorna la palabra de Fecha del Reporte
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Devuelve la Licencia Adquirida por la empresa
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim objConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim daoConfiEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim dstNombreEmpresa As DataSet = daoConfiEmpresa.LicenciaAdquirida()

        ' Uses the first row of the licence result, so at least one row is needed; the label and
        ' the company name are joined with a single space.
        Return My.Resources.Idioma.Licencia & " " & dstNombreEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
