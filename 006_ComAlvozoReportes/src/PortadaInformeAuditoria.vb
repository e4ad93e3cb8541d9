' Builds the cover page of an audit report, filling its title, company, study, city and date,
' status, author, licence and logo from localized resource strings and data-access calls. Callers
' set the six Id properties. Each setter copies its value into the report parameter of the same
' name, where the NeedDataSource handler later reads it. That handler picks a data table and shows
' or hides text boxes according to the level code SA, AS, AC or EC. The shared functions are
' stateless and take every identifier as an argument rather than reading the instance fields.
Imports Com.Alvozo.Reportes.My.Resources
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Processing

Partial Public Class PortadaInformeAuditoria
    Inherits Telerik.Reporting.Report


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Backing field for IdEmpresa. The report parameter it mirrors is what the NeedDataSource
    ''' handler actually reads.
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The report parameter is written before the field, so an exception from
            ' ReportParameters (for example, a missing parameter name) leaves the field unchanged.
            Me.InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Private _idEstudio As Integer
    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            Me.InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Private _idEtapa As String
    Public Property IdEtapa As String
        Get
            Return _idEtapa
        End Get
        Set(value As String)
            Me.InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Private _idSitio As String
    Public Property IdSitio As String
        Get
            Return _idSitio
        End Get
        Set(value As String)
            Me.InicializarSitio(value)
            _idSitio = value
        End Set
    End Property

    Private _idNivel As String
    Public Property IdNivel As String
        Get
            Return _idNivel
        End Get
        Set(value As String)
            Me.InicializarNivel(value)
            _idNivel = value
        End Set
    End Property

    Private _idEstudioArea As String
    Public Property IdEstudioArea As String
        Get
            Return _idEstudioArea
        End Get
        Set(value As String)
            Me.InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property


    ''' <summary>
    ''' Each Inicializar method writes one value into the report parameter with the matching name.
    ''' The name must exist in the report definition, or the indexer lookup fails.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    Protected Sub InicializarSitio(ByVal idSitio As String)
        Me.ReportParameters("IdSitio").Value = idSitio
    End Sub
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As String)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub


    ''' <summary>
    ''' Declared without a return type, so it returns Object. Reads the first company row, so the
    ''' company must exist or indexing row 0 fails.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim config As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = config.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function


    Public Shared Function Pagina() As String
        Return Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return Idioma.NombreEstudio
    End Function

    ''' <summary>
    ''' Loads the study through the risk-management service and returns the name from its first row.
    ''' An unknown IdEstudio leaves no row to index.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        Dim empresa As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        empresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = empresa.CargarEstudio(IdEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function
    Public Shared Function TituloAuditoria() As String
        Return Idioma.AuditoriaBR
    End Function
    ''' <summary>
    ''' Returns the nombreAuditoria column of the first row of the first table. The query must
    ''' return at least one row for this company and study.
    ''' </summary>
    Public Shared Function TipoAuditoria(ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As String
        Dim dao As New audConfiguracionAuditoria.audDaoTipoAuditoria
        Dim DSConsulta As DataSet = dao.NombreAuditoriaPorEstudio(IdEmpresa, idEstudio)
        Return DSConsulta.Tables(0).Rows(0).Item("nombreAuditoria")
    End Function
    ''' <summary>
    ''' Only stage codes 040407 and 040406 produce text; any other stage returns an empty string.
    ''' For example, IdEtapa "040407" with IdNivel "EC" gives InfEjecutivoSustantivo, and with
    ''' IdNivel "SA" it gives InfDetalladoAuditoriaE7.
    ''' </summary>
    Public Shared Function InformeDetallado(ByVal IdEtapa As String, Optional ByVal IdNivel As String = "") As String
        Dim descripcionInforme = ""
        If IdEtapa = "040407" Then
            Select Case IdNivel
                Case "EC"
                    descripcionInforme = Idioma.InfEjecutivoSustantivo
                Case Else
                    descripcionInforme = Idioma.InfDetalladoAuditoriaE7
            End Select
        ElseIf IdEtapa = "040406" Then
            descripcionInforme = Idioma.InfDetalladoAuditoriaE6
        End If

        Return descripcionInforme
    End Function
    ''' <summary>
    ''' Maps a level code to its resource label. EC shares the AC label, and an unrecognized code
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function InformeNivel(ByVal IdNivel As String) As String
        Dim Nivel = ""
        Select Case IdNivel
            Case "SA"
                Nivel = Idioma.NivelInformeSA
            Case "AS"
                Nivel = Idioma.NivelInformeAS
            Case "AC"
                Nivel = Idioma.NivelInformeAC
            Case "EC"
                Nivel = Idioma.NivelInformeAC
        End Select
        Return Nivel
    End Function
    Public Shared Function Area() As String
        Return Idioma.AreaOrganizacional
    End Function

    Public Shared Function SitioPrueba() As String
        Return Idioma.SitioPrueba
    End Function
    ''' <summary>
    ''' Chooses the query filter by level. SA filters by site (CInt of idSitio) and AS filters by
    ''' study area (CInt of idEstudioArea). AC and EC both query at AC level with zero site and
    ''' area. nivelInforme must be one of these four codes, because otherwise pDSespecificos stays
    ''' Nothing and the row check below fails.
    ''' </summary>
    Public Shared Function InformeEstado(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idSitio As String, ByVal nivelInforme As String, ByVal idEtapa As String, ByVal idEstudioArea As String) As String
        Dim utilitario As New audEjecutarAuditoria.audDaoCartaAuditoria
        Dim pDSespecificos As DataSet = Nothing
        Select Case nivelInforme
            Case "SA"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, idEstudio, CInt(idSitio), 0, nivelInforme, "")
            Case "AS"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, idEstudio, 0, CInt(idEstudioArea), nivelInforme, "")
            Case "AC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, idEstudio, 0, 0, "AC", "")
            Case "EC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, idEstudio, 0, 0, "AC", "")
        End Select

        Dim estadoInforme As String = ""
        ' Status "1" maps to preliminary and "2" maps to definitive. No rows, a null status or any
        ' other value yields an empty string.
        If pDSespecificos.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(pDSespecificos.Tables(0).Rows(0).Item("estadoInforme")) Then
                If pDSespecificos.Tables(0).Rows(0).Item("estadoInforme") = "1" Then
                    estadoInforme = Idioma.InfPreliminar
                ElseIf pDSespecificos.Tables(0).Rows(0).Item("estadoInforme") = "2" Then
                    estadoInforme = Idioma.infDefinitivo
                End If
            End If
        End If

        Return estadoInforme
    End Function

    ''' <summary>
    ''' Uses the same level-based query as InformeEstado.
    ''' </summary>
    Public Shared Function Ciudad(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdSitio As String, ByVal idEtapa As String, ByVal nivelInforme As String, ByVal idEstudioArea As String) As String
        Dim utilitario As New audEjecutarAuditoria.audDaoCartaAuditoria
        Dim pDSespecificos As DataSet = Nothing
        Dim fechaOrigen As Date
        Dim lugarFecha As String
        Select Case nivelInforme
            Case "SA"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, CInt(IdSitio), 0, nivelInforme, "")
            Case "AS"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, CInt(idEstudioArea), nivelInforme, "")
            Case "AC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, 0, "AC", "")
            Case "EC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, 0, "AC", "")
        End Select

        lugarFecha = ""
        If pDSespecificos.Tables(0).Rows.Count > 0 Then
            ' Plain And evaluates both IsDBNull checks. Text is produced only when both the date
            ' and the city are present, otherwise the result stays empty.
            If Not IsDBNull(pDSespecificos.Tables(0).Rows(0).Item("fechaOrigen")) And Not IsDBNull(pDSespecificos.Tables(0).Rows(0).Item("ciudadOrigen")) Then

                fechaOrigen = pDSespecificos.Tables(0).Rows(0).Item("fechaOrigen")
                ' Builds "city, month name, day de year". MonthName uses the current culture. For
                ' example, month 3 and day 5 give "<city>, <name of month 3>, 5 de <year>".
                lugarFecha = pDSespecificos.Tables(0).Rows(0).Item("ciudadOrigen") & ", " & MonthName(Month(fechaOrigen)) & ", " & DatePart(DateInterval.Day, fechaOrigen) & " de " & Year(fechaOrigen)
            End If
        End If

        Return lugarFecha
    End Function
    ''' <summary>
    ''' Same level-based query as InformeEstado. Returns the resource label for "prepared by", then
    ''' ": ", then the grupoAuditor value, or an empty string when there is no row or the value is
    ''' null.
    ''' </summary>
    Public Shared Function Elaboro(ByVal idEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdSitio As String, ByVal idEtapa As String, ByVal nivelInforme As String, ByVal idEstudioArea As String) As String
        Dim utilitario As New audEjecutarAuditoria.audDaoCartaAuditoria
        Dim pDSespecificos As DataSet = Nothing
        Select Case nivelInforme
            Case "SA"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, CInt(IdSitio), 0, nivelInforme, "")
            Case "AS"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, CInt(idEstudioArea), nivelInforme, "")
            Case "AC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, 0, "AC", "")
            Case "EC"
                pDSespecificos = utilitario.ConsultardatosGeneralCartaEntrega(idEtapa, idEmpresa, IdEstudio, 0, 0, "AC", "")
        End Select

        Dim elaboroTexto As String = ""
        If pDSespecificos.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(pDSespecificos.Tables(0).Rows(0).Item("grupoAuditor")) Then
                elaboroTexto = Idioma.elaboradopor + ": " & pDSespecificos.Tables(0).Rows(0).Item("grupoAuditor")
            End If
        End If

        Return elaboroTexto
    End Function

    ''' <summary>
    ''' Runs when the report needs data. It works on the processing report passed as sender, whose
    ''' parameters hold the values pushed in by the property setters.
    ''' </summary>
    Private Sub PortadaInformeAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEmpresa As Integer
        Dim IdEstudio As Integer
        Dim IdEtapa As String
        Dim IdSitio As String
        Dim idEstudioArea As String
        Dim IdNivel As String


        ' CInt on the parameter text requires IdEmpresa and IdEstudio to be numeric.
        IdEmpresa = CInt(processingReport.Parameters("IdEmpresa").ToString())
        IdEstudio = CInt(processingReport.Parameters("IdEstudio").ToString())
        IdEtapa = processingReport.Parameters("IdEtapa").ToString()
        IdSitio = processingReport.Parameters("IdSitio").ToString()
        idEstudioArea = processingReport.Parameters("IdEstudioArea").ToString()
        IdNivel = processingReport.Parameters("IdNivel").ToString()

        ' This empty DataSet is replaced by a query result only in the SA and AS branches. AC and
        ' EC assign no data source.
        Dim DSconsulta As New DataSet
        Select Case IdNivel
            Case "SA"
                Dim DaoSit As New audEjecutarAuditoria.DaoSitio
                DSconsulta = DaoSit.ConsultarSitioSeleccionadoCheckListPorSitio(IdEstudio, IdEtapa, IdSitio)

                ' The query result is merged into a new table named "Table" so that the name
                ' matches the DataMember set next.
                Dim MyData As DataTable = New DataTable("Table")

                MyData.Merge(DSconsulta.Tables(0))
                processingReport.DataMember = "Table"
                processingReport.DataSource = MyData

                ' At site level these three text boxes are shown.
                TextBox10.Visible = True
                TextBox11.Visible = True
                TextBox13.Visible = True

            Case "AS"
                Dim dao As New audEtapaSiete.audDaoInformeAuditoria
                DSconsulta = dao.ConsultarAreasParaInforme(IdEstudio, idEstudioArea)

                Dim MyData As DataTable = New DataTable("Table")
                MyData.Merge(DSconsulta.Tables(0))
                processingReport.DataMember = "Table"
                processingReport.DataSource = MyData
                ' At area level the site-related boxes are emptied and hidden.
                TextBox13.Value = ""
                TextBox11.Value = ""
                TextBox10.Value = ""
                TextBox13.Visible = False
                TextBox11.Visible = False
                TextBox10.Visible = False
            ' At company level no data source is set, and five detail text boxes are cleared and
            ' hidden.
            Case "AC"
                TextBox10.Value = ""
                TextBox7.Value = ""
                TextBox9.Value = ""
                TextBox12.Value = ""
                TextBox11.Value = ""

                TextBox11.Visible = False
                TextBox10.Visible = False
                TextBox7.Visible = False
                TextBox9.Visible = False
                TextBox12.Visible = False

            ' EC hides the same boxes as AC and additionally hides TextBox2 and TextBox3.
            Case "EC"
                TextBox10.Value = ""
                TextBox7.Value = ""
                TextBox9.Value = ""
                TextBox12.Value = ""
                TextBox11.Value = ""

                TextBox11.Visible = False
                TextBox10.Visible = False
                TextBox7.Visible = False
                TextBox9.Visible = False
                TextBox12.Visible = False
                TextBox12.Visible = False
                TextBox2.Visible = False
                TextBox3.Visible = False
        End Select
    End Sub
    Public Shared Function Modulo() As String

        Return Idioma.Modulo

    End Function

    Public Shared Function ModuloDato() As String

        Return Idioma.ModuloAuditoria

    End Function

    Public Shared Function Auditoria() As String
        Return Idioma.Auditoria
    End Function

    Public Shared Function FechaReporte() As String

        Return Idioma.FechaReporte

    End Function

    ''' <summary>
    ''' Gets the licence holder's name from the first row returned by LicenciaAdquirida and prefixes
    ''' it with the licence resource label. The config service lookup result is not used afterwards.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim config As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim _DaoConfiguracion As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim DSlicencia As DataSet = _DaoConfiguracion.LicenciaAdquirida()

        Return Idioma.Licencia + " " & DSlicencia.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function


    ''' <summary>
    ''' Returns the company's stored logo path. If the logo column of the first company row is null,
    ''' it falls back to the default image path below.
    ''' </summary>
    Public Shared Function Logo(ByVal IdEmpresa As Integer) As String

        Dim config As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = config.CargarEmpresa(IdEmpresa)

        Dim urlImagen As String = "~/Imagenes/LogoBlanco.jpg"
        If Not dsEmpresa.TblEmpresa(0).IslogoNull() Then
            urlImagen = dsEmpresa.TblEmpresa(0).logo
        End If

        Return urlImagen
    End Function


End Class
