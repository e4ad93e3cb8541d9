' Builds a Telerik report that lists the threats recorded for one audited site. Setting any of the
' Id properties first writes the value into the report parameter of the same name, then keeps it
' in the matching field. When Telerik asks for data, the NeedDataSource handler reads the company,
' study and site parameters back from the processing report. It runs the per-site threat query and
' binds the first result table under the data member "Table". Shared functions return localized
' captions from the Idioma resources or look up company, study, objective and license text through
' the data layer.
Imports System.Data
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Drawing.Printing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria


Partial Public Class DetalladoAuditoriaSitioAmenaza
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Backing fields for the Id properties. The report itself works from the report parameters,
    ''' not from these fields.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idEtapa As String
    Private _idSitio As Integer
    Private _idNivel As String
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter is updated before the field, so the value is already in place for
            ' NeedDataSource, which reads parameters rather than fields.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Public Property IdSitio() As Integer
        Get
            Return _idSitio
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitio = value
        End Set
    End Property
    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        ' This name must match the one NeedDataSource reads back, or the value never reaches the
        ' query.
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa

    End Sub
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)

        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)

        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Protected Sub InicializarSitio(ByVal idSitio As Integer)

        Me.ReportParameters("IdSitio").Value = idSitio
    End Sub
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        ' Gets the company service from the service locator and returns the name in the first row.
        ' An empty result fails at row index 0 instead of returning Nothing.
        Dim gestorEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim registros As DsEmpresa = gestorEmpresa.CargarEmpresa(IdEmpresa)
        Return registros.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer) As Object
        ' Works the same way as NombreEmpresaActual, but for the study record.
        Dim gestor As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim registros As DsEstudio
        registros = gestor.CargarEstudio(IdEstudio)
        Return registros.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function Objetivo(ByVal IdEtapa As String) As String
        ' Only the stage code "040406" selects the compliance-test objective. Any other value,
        ' including Nothing, selects the substantive-test objective.
        If IdEtapa = "040406" Then
            Return My.Resources.Idioma.ObjetivoPruebaCumplimiento
        Else
            Return My.Resources.Idioma.ObjetivoPruebaSustantiva
        End If
    End Function

    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.AlcancePrueba
    End Function

    Public Shared Function TextoObjetivo(ByVal Etapa As String, ByVal Empresa As Integer, ByVal Estudio As Integer, ByVal Sitio As Integer, ByVal nivelInforme As String) As String
        Dim oDAOCartaAuditoria As New audDaoCartaAuditoria
        ' Fixed arguments 0 and "" fill two positions of the letter query. Only the first row of
        ' the first table is used.
        Dim DsInformeGeneral As DataSet = oDAOCartaAuditoria.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, Sitio, 0, nivelInforme, "")
        Dim objetivoEvaluacionCI As String = ""

        ' Returns an empty string when the query has no rows or the column is DBNull. The result
        ' is never Nothing.
        If (DsInformeGeneral.Tables(0).Rows.Count > 0) Then
            If Not IsDBNull(DsInformeGeneral.Tables(0).Rows(0).Item("objetivoEvaluacionCI")) Then
                objetivoEvaluacionCI = DsInformeGeneral.Tables(0).Rows(0).Item("objetivoEvaluacionCI")
            End If
        End If

        Return objetivoEvaluacionCI
    End Function

    Public Shared Function TextoAlcance() As String
        Return My.Resources.Idioma.AlcanceEtapa7
    End Function

    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function


    Public Shared Function AmenazaObjeto() As String
        Return My.Resources.Idioma.AmenazaObjeto
    End Function

    Protected Sub DetalladoAuditoriaSitioAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing report instance. Its Parameters hold the values in effect
        ' for this render, which may differ from the definition object's properties.
        Dim report = CType(sender, Telerik.Reporting.Processing.Report)
        Dim idEmpresa As String
        Dim idEtapa As String

        Dim idEstudio As String = report.Parameters("IdEstudio").ToString()
        idEmpresa = report.Parameters("IdEmpresa").ToString()
        idEtapa = report.Parameters("IdEtapa").ToString()
        Dim idSitio As String = report.Parameters("IdSitio").ToString()

        Dim oDao As New audDaoInformeAuditoria
        Dim DsInforme As DataSet
        ' Company and study go through CInt, so a non-numeric parameter throws here. The site id
        ' is passed on as a string.
        DsInforme = oDao.AmenazaPorSitio(CInt(idEmpresa), CInt(idEstudio), idSitio)
        ' Merging into a fresh table named "Table" gives the bound table the name that DataMember
        ' points to, whatever the query named its table.
        Dim tbInforme = New DataTable("Table")
        tbInforme.Merge(DsInforme.Tables(0))
        report.DataMember = "Table"
        report.DataSource = tbInforme

    End Sub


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
        ' The license text comes from DaoEmpresa.LicenciaAdquirida, and the first row's
        ' nombreEmpresa is appended after the localized label and one space. A label "L" and a
        ' name "N" give "L N". The call fails if the query returns no rows.
        Dim gestor As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim oDAO As New DaoEmpresa
        Dim dsLicencia As DataSet
        dsLicencia = oDAO.LicenciaAdquirida()

        Return My.Resources.Idioma.Licencia & " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
