' Supplies a Telerik subreport that lists noncompliance reasons with how often each occurred and
' its share of the total, for one study, stage and cutoff. Setting the IdEstudio, IdEtapa and
' IdFechaCorte properties writes report parameters. At render time NeedDataSource reads those
' parameters, queries the counts, fills the percentage column and binds the result. Shared
' functions return localized captions and a stage-dependent step text.
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Globalization.CultureInfo
Imports Com.Alvozo.LogicaNegocio.audEjecutarAuditoria


Partial Public Class SubReporteMotivosEstadisticaFechaCorte

    Public Sub New()
        ' Required for telerik Reporting designer support
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so clearing it here
        ' makes the handler below supply the data.
        Me.DataSource = Nothing
    End Sub
    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The parameter is written before the field, so the report parameter and the property
            ' stay in step.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    ''' <summary>
    ''' The parameter name must match a parameter defined on the report, or the indexer lookup
    ''' fails.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Private _idFechaCorte As Integer
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal value As Integer)
            InicializarFechaCorte(value)
            _idFechaCorte = value
        End Set
    End Property

    Private _idEtapa As String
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

    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub


    ''' <summary>
    ''' Each of these shared functions returns one localized caption from the Idioma resources.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.MotivoIncumplimiento
    End Function

    Public Shared Function Totales() As String
        Return My.Resources.Idioma.Totales
    End Function

    Public Shared Function CantidadVeces() As String
        Return My.Resources.Idioma.CantidadVeces
    End Function

    Public Shared Function porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function

    Public Shared Function FechaCorte() As String
        Return My.Resources.Idioma.FechaCorte
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteMotivosResultadosXFechaCorte() As String
        Return My.Resources.Idioma.MotivosResultadosporFechaCorte
    End Function
    ''' <summary>
    ''' Any stage code other than the three listed yields an empty string.
    ''' </summary>
    Public Shared Function PasoDos(ByVal Etapa As String) As String
        Dim Paso As String = ""
        If Etapa = "040405" Then 'Certificación Inicial
            Paso = My.Resources.Idioma.Paso2E8CI
        ElseIf Etapa = "040406" Then 'Seguimiento Periódico Certificación
            Paso = My.Resources.Idioma.Paso2E8PC
        ElseIf Etapa = "040407" Then 'Seguimiento Periódico Supervisión
            Paso = My.Resources.Idioma.Paso2E8PS
        End If
        Return Paso
    End Function


    ''' <summary>
    ''' Only the first row of the first table is read, and the result is the first 10 characters of
    ''' that value's text.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim daoSeguimiento As New audDaoEjecucionSeguimiento
        Dim ds As DataSet = daoSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)

        Return Left(ds.Tables(0).Rows(0).Item("MaximaFechaCorte"), 10)

    End Function

    Protected Sub reporteMotivosEstadisticaPorFechaCorte_NeedDataSource(sender As Object, e As EventArgs) Handles MyBase.NeedDataSource
        ' Parameter values are taken from the processing instance, not from the private fields, so
        ' they reflect what the report received at render time.
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)

        Dim _fachadaLogNegAuditoria As IDataBase
        _fachadaLogNegAuditoria = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)


        ' The values are read as text, and CInt converts the study and cutoff ids back to integers
        ' for the query.
        Dim idEtapaPasado As String = processingReport.Parameters("IdEtapa").ToString()
        Dim idEstudioP As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdFechaCorteP As String = processingReport.Parameters("IdFechaCorte").ToString()

        Dim daoSeguimiento As New audDaoMotivosIncumplimientoSeguimiento
        Dim dsTraerMotivosResultados As DataSet = daoSeguimiento.ConsultarCantidadMotivosSeguimiento(idEtapaPasado, CInt(idEstudioP), CInt(IdFechaCorteP))

        Dim TotalMotivos As Integer = 0
        ' Compute returns DBNull when there are no rows to sum, which leaves TotalMotivos at 0.
        Dim sumaVeces As Object = dsTraerMotivosResultados.Tables(0).Compute("sum(numeroveces)", "")
        If Not IsDBNull(sumaVeces) Then TotalMotivos += CInt(sumaVeces.ToString())

        Dim Row As DataRow
        For Each Row In dsTraerMotivosResultados.Tables(0).Rows
            ' Each row's count is scaled to a percentage, rounded to two decimals by formatting,
            ' and parsed back; for example, 3 of 8 gives 300/8 = 37.5, then "37.50", then 37.5.
            Row("porcentaje") = CDec(Format(((Row("numeroveces") * 100) / TotalMotivos), "#,##0.00"))

        Next

        ' The rows are merged into a new table named "Table" so the DataMember set below can find
        ' them by that name.
        Dim table As New DataTable("Table")
        table.Merge(dsTraerMotivosResultados.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = table
    End Sub


End Class
