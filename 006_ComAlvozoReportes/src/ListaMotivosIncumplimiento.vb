Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Partial Public Class ListaMotivosIncumplimiento
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' These fields mirror the IdEstudio, IdEmpresa and IdEtapa report parameters, and each
    ''' property setter updates both.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String

    ''' <summary>
    ''' DataSource stays Nothing so that NeedDataSource is raised and loads the rows at render time.
    ''' </summary>
    Public Sub New()
        'Este llamado es exigido por el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.DataSource = Nothing
    End Sub

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the field, so header expressions such as
            ' obtenerNombreEstudio(Cint(Parameters.idEstudio)) see the same value as this
            ' property.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    '<summary>
    '<b>InicializarEstudio</b>: Inicializa id estudio
    '</summary>
    '<history>
    '   18/03/2010  Creado
    '</history>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    '<summary>
    '<b>InicializarEmpresa</b>: Inicializa id empresa
    '</summary>
    '<history>
    '   18/03/2010  Creado
    '</history>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' The stage is kept as text because it is compared against the literal "040406" when choosing
    ''' the title and column captions.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal IdEtapa As String)
            InicializarEtapa(IdEtapa)
            _idEtapa = IdEtapa
        End Set
    End Property
    '<summary>
    '<b>InicializarEtapa</b>: Inicializa id etapa
    '</summary>
    '<history>
    '   18/03/2010  Creado
    '</history>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' obtenerNombreEstudio: Obtiene el nombre del estudio por id estudio
    ''' </summary>
    ''' <param name="idEstudio">Id del estudio</param>
    ''' <history>
    '''     01/27/2010  Created
    ''' </history>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dse As DsEstudio
        Dim sgr As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Global.Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        dse = sgr.CargarEstudio(idEstudio)
        ' This expects CargarEstudio to return at least one row for the study, and only the first
        ' row is read.
        Return dse.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' obtenerNombreEmpresa : Obtiene el nombre de la empresa por id de estudio
    ''' </summary>
    ''' <param name="idEstudio">Id del estudio</param>
    ''' <history>
    '''     01/27/2010  Created
    ''' </history>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim dse As DsEstudio
        Dim sgr As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Global.Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        dse = sgr.CargarEstudio(idEstudio)
        ' The study is loaded again here, separately from obtenerNombreEstudio, so the header
        ' queries the study once per expression.
        Return dse.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' (idioma,"Pagina")
    ''' proposito: Regresa el texto de Página
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     28/04/2010  Created
    ''' </history>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    ''' <summary>
    ''' (idioma,"TipoDato")
    ''' proposito: Regresa el texto de TipoDato
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     08/19/2010  Created
    ''' </history>
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function
    ''' <summary>
    ''' (idioma,"CifrCritica")
    ''' proposito: Regresa el texto de CifrCritica
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/19/2010  Created
    ''' </history>
    Public Shared Function CifraCritica() As String
        Return My.Resources.Idioma.CifrCritica
    End Function
    ''' <summary>
    ''' (idioma,"Auditoria")
    ''' proposito: Regresa el texto de Auditoria
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     28/04/2010  Created
    ''' </history>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' (idioma,"NombreEmpresaShort")
    ''' proposito: Regresa el texto de Nombre Empresa
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     28/07/2010  Created
    ''' </history>
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    ''' <summary>
    ''' proposito: Regresa el Titulo del reporte según la etapa
    ''' ingresa: Etapa
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function ReporteMotivos(ByVal Etapa As String) As String
        ' Only the exact text "040406" selects the compliance-test title; any other value,
        ' including Nothing or an empty string, gets the non-conformity list title.
        If Etapa = "040406" Then
            Return My.Resources.Idioma.ReporteMotivosPruebasCumplimiento
        Else
            Return My.Resources.Idioma.ListaNoConformidad
        End If

    End Function
    ''' <summary>
    ''' (idioma,"Id")
    ''' proposito: Regresa el texto de Id
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    ''' <summary>
    ''' proposito: Regresa el titulo de la columna de motivo según la etapa
    ''' ingresa: Etapa
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function Motivo(ByVal Etapa As String) As String
        ' This uses the same rule as ReporteMotivos, so the column caption always agrees with the
        ' report title for a given stage.
        If Etapa = "040406" Then
            Return My.Resources.Idioma.MotivoIncumplimiento
        Else
            Return My.Resources.Idioma.NoConformidad
        End If

    End Function
    ''' <summary>
    ''' (idioma,"NoInformacion")
    ''' proposito: Regresa el texto de NoInformacion
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    '<summary>
    '<b>ListaMotivosIncumplimiento_NeedDataSource</b>: Inicializa los valores del reporte
    '</summary>
    '<history>
    '   18/03/2010  Creado
    '</history>
    Protected Sub ListaMotivosIncumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource

        ' The data source is attached to the processing instance in sender, which is the report
        ' being rendered, not to this definition object.
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)

        Dim audMotivosIncumplimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoMotivosIncumplimiento
        ' The query reads the IdEtapa and IdEstudio properties, not the report parameters, so
        ' callers must set the properties before rendering; setting only the parameters leaves the
        ' query with empty values.
        Dim Dsmotivos As DataSet = audMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")

        ' The first result table is copied into a new table named "Table" so that its name matches
        ' the DataMember set below; the query result must hold at least one table.
        Dim dt As New DataTable("Table")
        dt.Merge(Dsmotivos.Tables(0))


        ' DataMember must equal the table name given above, or the detail rows bind to nothing.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    ''' <summary>
    ''' This runs the same query with the same arguments as NeedDataSource, so it returns True
    ''' exactly when the report will have detail rows, and it can be called before rendering.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)

        Dim audMotivosIncumplimiento As New AccesoDatosImpl.audEjecutarAuditoria.audDaoMotivosIncumplimiento
        Dim Dsmotivos As DataSet = audMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")
        Dim bol As Boolean = False

        If Dsmotivos.Tables(0).Rows.Count > 0 Then
            bol = True
        Else
            bol = False
        End If

        Return bol

    End Function
    ''' <summary>
    ''' (idioma,"Modulo")
    ''' proposito: Regresa el texto de Modulo
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' (idioma,"ModuloAuditoria")
    ''' proposito: Regresa el texto del módulo de auditoría
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    ''' <summary>
    ''' (idioma,"FechaPlan")
    ''' proposito: Regresa el texto de FechaPlan
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     09/29/2010  Created
    ''' </history>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    ''' <summary>
    ''' Fecha del Encabezado de Página
    ''' proposito: Regresa el texto de la fecha del reporte.
    ''' ingresa:
    ''' retorna:String
    ''' </summary>
    ''' <history>
    '''     12/05/2011  Created
    ''' </history>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Licencia
    ''' </summary>
    ''' <returns>Retorna el nombre de la empresa con la licencia</returns>
    ''' <history>
    '''     02/24/2011  Created
    ''' </history>
    Public Shared Function Licencia() As String
        ' configuracionEmpresa is obtained but not read; the name comes from DaoEmpresa.
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = daoEmpresa.LicenciaAdquirida()
        ' The licensed name comes from the first row of the first table, joined with a single
        ' space, for example Licencia text + " " + nombreEmpresa.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
