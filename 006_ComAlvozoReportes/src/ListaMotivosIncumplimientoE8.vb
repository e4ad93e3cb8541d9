Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ListaMotivosIncumplimientoE8
    Inherits Telerik.Reporting.Report


    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String

    Public Sub New()
        Me.InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is Nothing, so assigning a source
        ' here would stop the reasons from being loaded.
        Me.DataSource = Nothing
    End Sub


    ''' <summary>
    ''' Permite configurar el parámetro IdEstudio
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Layout expressions read the report parameter rather than this field, so both are
            ' kept in step.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The lookup uses the parameter name declared in InitializeComponent, so the two names
        ' must match.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' permite configurar Id empresa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' permite configurar el parametro id Etapa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    ''' <summary>
    ''' obtiene el nombre del estudio
    ''' </summary>
    ''' <param name="idEstudio">identificador del estudio</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Int32)
        Dim Empresa As ISistemaGestionRiesgosEtapaUno
        Empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim datosEstudio As DsEstudio
        datosEstudio = Empresa.CargarEstudio(idEstudio)

        Dim nombre As Object

        ' Only the first row is read, and a study with no row makes Item(0) throw while the header
        ' is rendering.
        nombre = datosEstudio.TblEstudio.Item(0).nombreEstudio

        Return nombre

    End Function

    ''' <summary>
    ''' Obtiene el nombre de la empresa
    ''' </summary>
    ''' <param name="idEstudio">identificador del estudio</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Int32)
        Dim Estudio As ISistemaGestionRiesgosEtapaUno
        Estudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim datosEstudio As DsEstudio
        datosEstudio = Estudio.CargarEstudio(idEstudio)

        Dim nombre As Object
        ' Only the first row is read, and a study with no row makes Item(0) throw while the header
        ' is rendering.
        nombre = datosEstudio.TblEstudio.Item(0).nombreEmpresa


        Return nombre

    End Function


    ''' <summary>
    ''' Text box expressions such as "=Pagina() + PageNumber" call these functions by name, so they
    ''' must stay Public Shared and keep their names.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function


    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function

    Public Shared Function CifraCritica() As String
        Return My.Resources.Idioma.CifrCritica
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteMotivos() As String
        Return My.Resources.Idioma.ReporteMotivosPruebasCumplimiento
    End Function


    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id

    End Function

    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.MotivoIncumplimiento

    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Permite cargar los datos de la fuente de datos mediante el evento NeedDataSource.
    ''' Cuando el reporte es usado desde el reporte, el sistema crea de forma automática el evento
    ''' enviando el objeto por referencia (sender) y los eventos para que el diseñado pueda dar formato
    ''' a los campos. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub MotivosIncumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' NeedDataSource passes the processing instance as sender, so the data set on it applies
        ' only to this rendering and not to the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim vMotivosIncumplimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoMotivosIncumplimientoSeguimiento
        Dim contieneInformacion As DataSet
        ' The empty third argument matches the call in ExisteInfo, so both see the same rows for a
        ' stage and study.
        contieneInformacion = vMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")

        ' The table is named "Table" so that the DataMember set below can find it; renaming one
        ' means renaming the other.
        Dim datos As New DataTable("Table")

        'fuente de informacion de la auditoria
        datos.Merge(contieneInformacion.Tables(0))


        'fuente de datos del reporte
        processingReport.DataMember = "Table"

        processingReport.DataSource = datos


    End Sub

    Public Shared Function ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)
        Dim contieneElMotivoIncumplimiento As Boolean

        Dim vMotivosIncumplimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoMotivosIncumplimientoSeguimiento
        Dim contieneInformacion As DataSet
        contieneInformacion = vMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")

        ' True only when the first table has at least one row, which lets a caller skip showing an
        ' empty report.
        If (contieneInformacion.Tables(0).Rows.Count > 0) Then
            contieneElMotivoIncumplimiento = True
        Else
            contieneElMotivoIncumplimiento = False
        End If

        Return contieneElMotivoIncumplimiento

    End Function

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


    ''' <summary>
    ''' Obtiene el nombre de la empresa adquirida
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function Licencia() As String
        'instancia el servicio de Aplicacion
        Dim licenciaAdquiridaAplicacion As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        'Crear acceso a datos
        Dim daoEmpresa As New ConfiguracionEmpresa.DaoEmpresa

        'Mando traer la informacion adquirida con el acceso a datos
        Dim licenciaAdquirida As DataSet
        ' A licence query that returns no rows makes Rows(0) below throw inside the footer.
        licenciaAdquirida = daoEmpresa.LicenciaAdquirida()

        'Retorna el nombre del sistema y lo concatena con el nombre de la empresa adquirida grabada en base de datos
        Return My.Resources.Idioma.Licencia + " " & licenciaAdquirida.Tables.Item(0).Rows(0).Item("nombreEmpresa")
    End Function
    
End Class
