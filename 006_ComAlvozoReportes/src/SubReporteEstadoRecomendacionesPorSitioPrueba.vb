Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Actualizado Julio 2014 - 
''' </summary>
''' <remarks></remarks>
Partial Public Class SubReporteEstadoRecomendacionesPorSitioPrueba
    Inherits Telerik.Reporting.Report
    Public Sub New()

        ' NOTE: The data binding and table layout HAS to be done prior to binding to avoid
        ' double data load. For this reason we have placed the code in a dedicated 
        ' initialization method. 
        ' If You need to customize the table layout, write Your code in a partial constructor
        ' of a separate file (ReportName.Designer.vb or ReportName.Designer.cs) that is not 
        ' overwritten by the Telerik Reporting Designer.
        ' Do NOT write Your code in the Designer (ReportName.Designer.vb or ReportName.Designer.cs) file!
        InitializeComponent()
        ' End of data binding and table layout initialization method call.

        ' NOTE:  By default the report's datasource is initialized to null to avoid errors
        ' during design time. To initialize the report to an external datasource, feel free to 
        ' use the DataSource property OR REMOVE THIS LINE OF CODE.
        DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Instancia del estudio 
    ''' </summary>
    ''' <remarks></remarks>
    Dim _idEstudio As Integer

    ''' <summary>
    ''' Setea el parametro IdEstudio
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The value is written to ReportParameters before the field. NeedDataSource reads only
            ' the parameter, so the field serves just the getter. A parameter changed directly in
            ' ReportParameters is not reflected by this property.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Carga el parametro de entrada del informa la configuración a cada instancia del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The name must match the parameter declared in InitializeComponent.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Tipo de seguimiento "PC" para Permanencia Cerrada, "PS" para Permanencia Semi-Cerrada y "CI" para Cumplimiento Inmediato
    ''' </summary>
    ''' <remarks></remarks>
    Dim _tipoSeguimiento As String

    ''' <summary>
    ''' Setea el parametro TipoSeguimiento
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TipoSeguimiento() As String
        Get
            Return Me._tipoSeguimiento
        End Get
        Set(ByVal value As String)
            InicializarTipoSeguimiento(value)
            _tipoSeguimiento = value
        End Set
    End Property

    ''' <summary>
    ''' Carga el parametro de entrada del informa la configuración a cada instancia del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InicializarTipoSeguimiento(ByVal TipoSeguimiento As String)
        Me.ReportParameters("TipoSeguimiento").Value = TipoSeguimiento
    End Sub

    ''' <summary>
    ''' Tipo de responsabilidad "I" para Industria y "A" para Auditor
    ''' </summary>
    ''' <remarks></remarks>
    Dim _tipoResponsabilidad As String

    ''' <summary>
    ''' Setea el parametro TipoResponsabilidad
    ''' </summary>
    ''' <remarks></remarks>
    Public Property TipoResponsabilidad() As String
        Get
            Return Me._tipoResponsabilidad
        End Get
        Set(ByVal value As String)
            InicializarTipoResponsabilidad(value)
            _tipoResponsabilidad = value
        End Set
    End Property

    ''' <summary>
    ''' Carga el parametro de entrada del informa la configuración a cada instancia del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InicializarTipoResponsabilidad(ByVal TipoResponsabilidad As String)
        Me.ReportParameters("TipoResponsabilidad").Value = TipoResponsabilidad
    End Sub

    ''' <summary>
    ''' String Etapa
    ''' </summary>
    ''' <remarks></remarks>
    Dim _idEtapa As String

    ''' <summary>
    ''' Setea el parametro IdEtapa
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IdEtapa() As String
        Get
            Return Me._idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    ''' <summary>
    ''' Carga el parametro de entrada del informa la configuración a cada instancia del reporte
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Carga la máxima fecha de corte para el estudio para mostrar en la portada
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    ''' <returns>Máxima Fecha Corte</returns>
    ''' <remarks></remarks>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim audDaoEjecucionSeguimientoReporte As New audDaoEjecucionSeguimiento
        Dim dsMaximaFechaCorte As DataSet
        dsMaximaFechaCorte = audDaoEjecucionSeguimientoReporte.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        ' This takes the first 10 characters of the value's text form. For example, a 19-character
        ' date-and-time text keeps only its first 10 characters. The result depends on how the
        ' value converts to text. Rows(0) throws if the query returns no row.
        Return Left(dsMaximaFechaCorte.Tables(0).Rows(0).Item("MaximaFechaCorte"), 10)
    End Function

    ''' <summary>
    ''' Obtiene el nombre del estudio para el reporte
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    ''' <returns>Nombre del estudio</returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim sistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio
        sistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        dsEstudio = sistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)

        ' This throws if CargarEstudio returns no study row. Each call reloads the whole study.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function


    ''' <summary>
    ''' Obtiene el nombre de la empresa para el reporte
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio</param>
    ''' <returns>Nombre de la empresa</returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim sistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno
        Dim dsEstudio As DsEstudio
        sistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = sistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        ' This loads the study again, independently of obtenerNombreEstudio. It throws if no study
        ' row comes back.
        Return dsEstudio.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Indicador de página
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Etiqueta Estado de la Atención
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EstadoAtencion() As String
        ' The designer binds this label by name through the expression =EstadoAtencion(). Renaming
        ' the function breaks that text box at render time.
        Return My.Resources.Idioma.EstadoAtencion
    End Function

    ''' <summary>
    ''' Etiqueta Recomendacion
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Recomendacion() As String
        ' This is bound by name from the expression =Recomendacion() in the site group header.
        Return My.Resources.Idioma.Recomendacion
    End Function

    ''' <summary>
    ''' Etiqueta Auditoria
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Etiqueta Nombre de Empresa Alvozo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function


    ''' <summary>
    ''' Etiqueta Reporte Estado de Atencion por Sitio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReporteEstadoAtencionporSitio() As String
        Return My.Resources.Idioma.ReporteEstadoAtencionporSitio
    End Function


    ''' <summary>
    ''' Etiqueta Id
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    ''' <summary>
    ''' Etiqueta Fecha Compromiso
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FechaCompromiso() As String
        ' This is bound by name from the expression =FechaCompromiso() in the site group header.
        Return My.Resources.Idioma.FechaCompromiso
    End Function

    ''' <summary>
    ''' Etiqueta Sitio de Prueba
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SitiodePrueba() As String
        ' This is bound by name from the expression =SitiodePrueba() in the site group header.
        Return My.Resources.Idioma.SitioPrueba
    End Function

    ''' <summary>
    ''' Etiqueta Ponderación
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function

    ''' <summary>
    ''' Etiqueta Comentario
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Comentario() As String
        ' This is bound by name from the expression =Comentario() in the detail section.
        Return My.Resources.Idioma.Comentario
    End Function

    ''' <summary>
    ''' Etiqueta no hay información
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Titulo Mayor de los reportes de estado de las recomendaciones por Escenario a Fecha de Corte 
    ''' </summary>
    ''' <param name="TipoSeguimiento">PC, CI, PS</param>
    ''' <returns>El titulo mayor de los reportes de estado de las recomendaciones por Escenario a Fecha de Corte </returns>
    ''' <remarks></remarks>
    Public Shared Function TitMayorReporteEstadoRecomendacionesporEscenarioAFechaCorte(ByVal TipoSeguimiento As String) As String
        ' Any value other than "PC", "PS" or "CI", including Nothing, returns an empty title
        ' rather than failing.
        Dim titulo As String = ""
        If (TipoSeguimiento = "PC") Then
            titulo = My.Resources.Idioma.EjecucionSeguimientoPC

        ElseIf (TipoSeguimiento = "PS") Then
            titulo = My.Resources.Idioma.EjecucionSeguimientoPS

        ElseIf (TipoSeguimiento = "CI") Then
            titulo = My.Resources.Idioma.EjecucionSeguimientoCI

        End If
        Return titulo
    End Function
    ''' <summary>
    ''' Carga el DataSource del reporte a partir de los parámetros recibidos y valores necesarios
    ''' </summary>
    ''' <param name="sender">Contiene una referencia al objeto que genero el evento </param>
    ''' <param name="e">Argumentos del evento</param>
    ''' <remarks></remarks>
    Protected Sub EstadoRecomendacionesPorSitio_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        ' The sender is the processing report, not this definition class. Parameter values
        ' resolved at render time are only available there.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim audDaoEjecucionSeguimientoReporte As New audDaoEjecucionSeguimiento
        Dim dsEstadoRecomendacionesPorSitio As DataSet
        Dim dtEstadoRecomendacionesPorSitio As DataTable
        Dim idEstudio, tipoResponsabilidad, tipoSeguimiento, idEtapa As String

        ' ToString gives the parameter value as text. CInt below throws if IdEstudio does not hold
        ' numeric text.
        idEstudio = processingReport.Parameters("IdEstudio").ToString
        tipoSeguimiento = processingReport.Parameters("TipoSeguimiento").ToString
        tipoResponsabilidad = processingReport.Parameters("TipoResponsabilidad").ToString
        idEtapa = processingReport.Parameters("IdEtapa").ToString
        ' The parameters are read from the processing instance, not from the private fields. Only
        ' values pushed through the property setters into ReportParameters reach this query. The
        ' same argument order and the same literal flag are used in ExisteInfo, so both see the
        ' same rows.
        dsEstadoRecomendacionesPorSitio = audDaoEjecucionSeguimientoReporte.ReporteEstadoRecomendacionesporSitioPrueba(CInt(idEstudio), tipoResponsabilidad, tipoSeguimiento, idEtapa, "S")

        ' The result is copied into a new table named "Table" so that the DataMember set below
        ' always matches, whatever the data layer names its first table. Merge brings both the
        ' schema and the rows.
        dtEstadoRecomendacionesPorSitio = New DataTable("Table")
        dtEstadoRecomendacionesPorSitio.Merge(dsEstadoRecomendacionesPorSitio.Tables(0))

        ' DataSource is assigned on the processing instance so that each render gets its own data.
        ' The constructor leaves the definition's DataSource as Nothing, which keeps this event
        ' firing.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtEstadoRecomendacionesPorSitio
    End Sub

    ''' <summary>
    ''' Identifica si la consulta del detalle devuelve registros.
    ''' </summary>
    ''' <param name="IdEstudio">Identificador del estudio</param>
    ''' <param name="TipoSeguimiento">Tipo de Seguimiento</param>
    ''' <param name="TipoResponsabilidad">Tipo de Responsabilidad</param>
    ''' <param name="IdEtapa">Identificador de la etapa</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExisteInfo(ByVal IdEstudio As Integer, ByVal TipoResponsabilidad As String, ByVal TipoSeguimiento As String, ByVal IdEtapa As String)
        Dim audDaoEjecucionSeguimientoReporte As New audDaoEjecucionSeguimiento
        Dim dsEstadoRecomendacionesPorSitio As DataSet
        ' This runs the same query as NeedDataSource, so a True result means the sub-report will
        ' render rows for the same arguments. The argument order is responsibility type first,
        ' then follow-up type.
        dsEstadoRecomendacionesPorSitio = audDaoEjecucionSeguimientoReporte.ReporteEstadoRecomendacionesporSitioPrueba(IdEstudio, TipoResponsabilidad, TipoSeguimiento, IdEtapa, "S")

        ' An empty first table gives False. If the DataSet has no tables, this line throws
        ' instead.
        If dsEstadoRecomendacionesPorSitio.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Modulo
    ''' </summary>
    ''' <returns>Modulo</returns>
    ''' <remarks></remarks>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Modulo Dato
    ''' </summary>
    ''' <returns>Modulo Dato</returns>
    ''' <remarks></remarks>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Indicador de Fecha Plan
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    ''' <summary>
    ''' Indicador de Fecha Reporte
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Devolver el tag recuperado del archivo de recurso del lenguaje seleccionado
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As IConfiguracionEmpresa
        configuracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = dao.LicenciaAdquirida()
        ' Only the first row of the license query is used. It throws if the query returns no rows.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function


End Class
