' Supplies the data, parameters and label text for a Telerik report of noncompliance reasons per
' site. Setting IdEstudio, IdEtapa or IdEmpresa first writes the value into the report parameter
' of the same name and then stores it in its field. The NeedDataSource handler runs the query with
' the stage and study ids, so these must be set before rendering. The shared functions serve as
' report expressions: most return localized resource strings, and the rest look up study, company
' and license names through the service locator or a data access object.
Imports System.Data
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Partial Public Class MotivosIncumplimientoporSitio

    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The parameter name must match one defined on the report; the setter calls this before
        ' storing the field.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEtapa As String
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

    Dim _idEmpresa As Integer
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
    ''' Loads the study through the service locator and returns nombreEstudio from its first row.
    ''' With no As clause, the return type is Object. A study id with no row fails on the (0) index.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sistemaGestionRiesgos = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudio As Com.Alvozo.LogicaNegocio.DsEstudio = sistemaGestionRiesgos.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Runs the same study lookup as obtenerNombreEstudio but returns the study's nombreEmpresa, so
    ''' it takes a study id rather than a company id.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim sistemaGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sistemaGestionRiesgos = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudio As Com.Alvozo.LogicaNegocio.DsEstudio = sistemaGestionRiesgos.CargarEstudio(idEstudio)
        Return Estudio.TblEstudio(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' Each of the following label functions returns one string from the Idioma resources, resolved
    ''' for the resource culture in effect.
    ''' </summary>
    Public Shared Function Pagina() As String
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
    Public Shared Function ReporteMotivosporSitio() As String
        Return My.Resources.Idioma.ReporteMotivosporSitio
    End Function
    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.MotivoIncumplimiento
    End Function
    Public Shared Function RespuestaObtenida() As String
        Return My.Resources.Idioma.RespuestaObtenida
    End Function
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    Protected Sub MotivosIncumplimientoporSitio_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance being rendered, so the data is bound to it rather
        ' than to this definition object.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim reportemotivosincumplimiento = New audDaoMotivosIncumplimiento
        Dim dsMotivos As DataSet
        ' Only IdEtapa and IdEstudio reach the query. IdEmpresa is not used here.
        dsMotivos = reportemotivosincumplimiento.ReporteMotivosdeIncumplimientoporSitio(Me.IdEtapa, Me.IdEstudio)

        Dim dt As DataTable
        dt = New DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a table named "Table".
        ' That name matches DataMember below, so the report resolves its data from this table.
        dt.Merge(dsMotivos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    ''' <summary>
    ''' Runs the same query as the report and returns True when the first table has at least one
    ''' row. For example, 0 rows gives False.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)

        'Bandera                        = 0 No existe, 1 = Si existe informacion.
        Dim consulta As New audDaoMotivosIncumplimiento
        Dim dt As DataSet = consulta.ReporteMotivosdeIncumplimientoporSitio(IdEtapa, IdEstudio)
        Dim Bandera As Boolean

        If dt.Tables(0).Rows.Count > 0 Then
            Bandera = True
        Else
            Bandera = False
        End If

        Return Bandera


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

    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        configuracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()

        Dim dtLicencia As DataSet = empresa.LicenciaAdquirida()

        ' Reads nombreEmpresa from the first row of the license result and joins it to the
        ' Licencia label with one space, giving "label name". An empty license table fails on
        ' Rows(0).
        Return My.Resources.Idioma.Licencia & " " & dtLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
