' Builds a Telerik report for a letter whose text comes from localized resource strings and from
' database queries. Each public property setter copies its value into the report parameter of the
' same name, and the NeedDataSource handler later reads those parameters from the processing
' instance. The handler runs the general letter query, turns the numeric codes in the "para" and
' "EstadoInforme" columns into resource text, and fills the city/date and validation text boxes.
' It then binds the first result table. The shared functions pick resource texts by stage code
' ("040405", "040406", "040407") and report level code ("SA", "AS", "AC", "P5", "P6", "P7"), and
' several of them run their own DAO query on each call.
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Telerik.Reporting.Processing
Partial Public Class CartaEntrega

    ''' <summary>
    ''' Runs the designer setup first, so the report items and the parameter collection exist before
    ''' any property setter writes into ReportParameters.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '
        ' Required for telerik Reporting designer support
        '
        InitializeComponent()

        ' With no design-time data source, Telerik raises NeedDataSource at processing time, so
        ' CartaEntrega_NeedDataSource is the only place data gets bound.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Backing field only; the report reads the "IdEtapa" parameter, not this field.
    ''' </summary>
    Private _idEtapa As String
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The parameter is written before the field, so if the parameter write throws, the
            ' field keeps its old value.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    ''' <summary>
    ''' Requires a report parameter named "IdEtapa" to be defined in the designer part of the class.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    ''' <summary>
    ''' The value reaches the data queries through the "IdEstudio" report parameter.
    ''' </summary>
    Private _idEstudio As Integer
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
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' The value reaches the data queries through the "IdEmpresa" report parameter.
    ''' </summary>
    Private _idEmpresa As Integer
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
    ''' Stored as Integer here, but the validation helpers take it as String and convert it back
    ''' with CInt.
    ''' </summary>
    Private _idSitioSeleccionado As Integer
    Public Property IdSitioSeleccionado() As Integer
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As Integer)
            InicializarSitioSeleccionado(value)
            _idSitioSeleccionado = value
        End Set
    End Property

    Protected Sub InicializarSitioSeleccionado(ByVal IdSitioSeleccionado As Integer)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    ''' <summary>
    ''' Same path as IdSitioSeleccionado: report parameter, then Integer, then String, then CInt in
    ''' the validation helpers.
    ''' </summary>
    Private _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property

    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    ''' <summary>
    ''' In NeedDataSource this value is passed only to the two validation lookups, and only for a
    ''' final report.
    ''' </summary>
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

    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub

    ''' <summary>
    ''' Holds a level code such as "SA", "AS", "AC", "P5", "P6" or "P7"; the text builders below
    ''' switch on these codes.
    ''' </summary>
    Private _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivelInforme(value)
            _nivelInforme = value
        End Set
    End Property

    Protected Sub InicializarNivelInforme(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme


    End Sub
    Public Shared Function FraseCortesia() As String
        Return My.Resources.Idioma.FraseCortesia
    End Function
    Public Shared Function ParrafoInicial() As String
        Return My.Resources.Idioma.ParrafoInicial
    End Function
    Public Shared Function RealizadaEntre() As String
        Return My.Resources.Idioma.RealizadaEntre
    End Function
    Public Shared Function FechaInicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function
    Public Shared Function FechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function
    Public Shared Function PeriodoRevisado() As String
        Return My.Resources.Idioma.PeriodoRevisado
    End Function
    ''' <summary>
    ''' Stage codes are tested before level codes, so "040406" with "P5" returns ObjetivoPrueba. The
    ''' follow-up text is returned only when the stage matches none of the three codes. Any other
    ''' combination returns "".
    ''' </summary>
    Public Shared Function ObjetivoEvaluacioncontrolInterno(ByVal Etapa As String, ByVal nivelInforme As String) As String
        Dim _Objetivo As String = ""
        If Etapa = "040405" Then
            _Objetivo = My.Resources.Idioma.ObjetivoEvaluacion
          
        ElseIf Etapa = "040406" Then
            _Objetivo = My.Resources.Idioma.ObjetivoPrueba
        ElseIf Etapa = "040407" Then
            _Objetivo = My.Resources.Idioma.ObjetivoPrueba
        ElseIf nivelInforme = "P5" Then
            _Objetivo = My.Resources.Idioma.objetivoSeguimiento
        ElseIf nivelInforme = "P6" Then
            _Objetivo = My.Resources.Idioma.objetivoSeguimiento
        ElseIf nivelInforme = "P7" Then
            _Objetivo = My.Resources.Idioma.objetivoSeguimiento
        End If
        Return _Objetivo
    End Function
    ''' <summary>
    ''' The matching branches return at once; _Conformidad serves only as the empty fallback for an
    ''' unknown stage.
    ''' </summary>
    Public Shared Function ConformidadNormasAuditoria(ByVal Etapa As String) As String
        Dim _Conformidad As String = ""
        If Etapa = "040405" Then
            Return My.Resources.Idioma.ConformidadControlInterno
        ElseIf Etapa = "040406" Then
            Return My.Resources.Idioma.ConformidadNormasAuditoria
        ElseIf Etapa = "040407" Then
            Return My.Resources.Idioma.ConformidadNormasAuditoria
        End If
        Return _Conformidad
    End Function
    ''' <summary>
    ''' Stage "040405" gets the standards text, while "040406" and "040407" share the tests text.
    ''' Any other stage gives "".
    ''' </summary>
    Public Shared Function TextoConformidadNormas(ByVal Etapa As String) As String
        Dim _textoConformidad As String = ""
        If Etapa = "040405" Then
            _textoConformidad = My.Resources.Idioma.TextoConformidadNormas
        ElseIf Etapa = "040406" Then
            _textoConformidad = My.Resources.Idioma.ConformidadPruebas
        ElseIf Etapa = "040407" Then
            _textoConformidad = My.Resources.Idioma.ConformidadPruebas
        End If
        Return _textoConformidad
    End Function
   
    Public Shared Function ParrafoValidacionInicio() As String
        Return My.Resources.Idioma.ParrafoValidacionInicio
    End Function
    Public Shared Function ParrafoValidacionCentral() As String
        Return My.Resources.Idioma.ParrafoValidacionCentral
    End Function
    Public Shared Function ParrafoValidacionFinal() As String
        Return My.Resources.Idioma.ParrafoValidacionFinal
    End Function
    Public Shared Function FraseDespedida() As String
        Return My.Resources.Idioma.FraseDespedida
    End Function
    Public Shared Function Anexos() As String
        Return My.Resources.Idioma.Anexos
    End Function
    ''' <summary>
    ''' Two Select Case blocks run one after the other, and the level block overwrites the stage
    ''' result. Example: Etapa "040405" with "P6" first gives InformeDetallado, which is then
    ''' replaced by AnexosSeguimientoPruebasCumplimiento.
    ''' </summary>
    Public Shared Function FraseAnexos(ByVal Etapa As String, ByVal NivelInforme As String) As String
        Dim _AbreviaturaAnexos As String = ""
        Select Case Etapa
            Case "040405"
               
                _AbreviaturaAnexos = My.Resources.Idioma.InformeDetallado
              

            Case "040406"
                _AbreviaturaAnexos = My.Resources.Idioma.AnexosPruebas

            Case "040407"
                _AbreviaturaAnexos = My.Resources.Idioma.AnexosPruebas

        End Select

        ' Level codes other than P5/P6/P7 leave the stage-based text unchanged.
        Select Case NivelInforme
            Case "P5"
                _AbreviaturaAnexos = My.Resources.Idioma.AnexosSeguimientoControlInterno

            Case "P6"
                _AbreviaturaAnexos = My.Resources.Idioma.AnexosSeguimientoPruebasCumplimiento
            Case "P7"
                _AbreviaturaAnexos = My.Resources.Idioma.AnexosSeguimientoPruebasSustantivas

        End Select
        Return _AbreviaturaAnexos
    End Function

    ''' <summary>
    ''' Builds "&lt;Anexos&gt;: &lt;FraseAnexos&gt;" and, for stages 040406 and 040407, appends ", "
    ''' plus the level name. A P5/P6/P7 level overwrites the stage result with the comma form. With
    ''' stage "040405", CargarNivelInforme returns "", so nothing follows the ", " in that case.
    ''' </summary>
    Public Shared Function AnexosFinal(ByVal Etapa As String, ByVal idNivelInforme As String) As String
        Dim _anexos As String = ""
        Select Case Etapa
            Case "040405"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme)
            Case "040406"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme) & ", " & CargarNivelInforme(idNivelInforme, Etapa)
            Case "040407"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme) & ", " & CargarNivelInforme(idNivelInforme, Etapa)
        End Select

        ' Every level case rebuilds the whole string, so the stage case above only matters for
        ' other level codes.
        Select Case idNivelInforme
            Case "P5"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme) & ", " & CargarNivelInforme(idNivelInforme, Etapa)
            Case "P6"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme) & ", " & CargarNivelInforme(idNivelInforme, Etapa)
            Case "P7"
                _anexos = Anexos() & ": " & FraseAnexos(Etapa, idNivelInforme) & ", " & CargarNivelInforme(idNivelInforme, Etapa)
        End Select
        Return _anexos
    End Function
    'Referencia
    Public Shared Function Informe() As String
        Return My.Resources.Idioma.InForme
    End Function
    Public Shared Function preambulo() As String

        Return My.Resources.Idioma.preambulo
    End Function
    ''' <summary>
    ''' The stage block builds "Ref: &lt;Informe&gt; &lt;estado&gt; &lt;preambulo&gt;…: &lt;study
    ''' name&gt;", where EstadoInforme is the already translated preliminary or final text. A
    ''' P5/P6/P7 level then replaces the entire reference with a follow-up reference that ends in
    ''' the latest cutoff date. Each call to obtenerNombreEstudio loads the study again.
    ''' </summary>
    Public Shared Function Referencia(ByVal idEstudio As Integer, ByVal EstadoInforme As String, ByVal Etapa As String, ByVal NivelInforme As String) As String
        Dim _referencia As String = ""
        Select Case Etapa

            Case "040405"

                ' Unlike the other two stages, no space is added after preambulo() here and no
                ' level name is inserted.
                _referencia = My.Resources.Idioma.Ref & ": " & Informe() & " " & EstadoInforme & " " & preambulo() & My.Resources.Idioma.resultadosEvaluacion & ": " & obtenerNombreEstudio(idEstudio)

            Case "040406"
                _referencia = My.Resources.Idioma.Ref & ": " & Informe() & " " & EstadoInforme & " " & preambulo() & " " & CargarNivelInforme(NivelInforme, Etapa) & " " & My.Resources.Idioma.resultadosPruebasCumplimiento & ": " & obtenerNombreEstudio(idEstudio)
            Case "040407"
                _referencia = My.Resources.Idioma.Ref & ": " & Informe() & " " & EstadoInforme & " " & preambulo() & " " & CargarNivelInforme(NivelInforme, Etapa) & " " & My.Resources.Idioma.resultadosPruebasSustantivas & ": " & obtenerNombreEstudio(idEstudio)
        End Select
        ' Each follow-up level reads the latest cutoff date of its own stage: P5 uses 040405, P6
        ' uses 040406 and P7 uses 040407.
        Select Case NivelInforme
            Case "P5"
                _referencia = My.Resources.Idioma.Ref & ": " & My.Resources.Idioma.RefSegCI & " " & My.Resources.Idioma.aa & " " & My.Resources.Idioma.FechaCorte & " " & CargarMaximaFechaCorte(idEstudio, "040405") & " - " & My.Resources.Idioma.ControlInterno

            Case "P6"
                _referencia = My.Resources.Idioma.Ref & ": " & My.Resources.Idioma.RefSegPC & " " & My.Resources.Idioma.aa & " " & My.Resources.Idioma.FechaCorte & " " & CargarMaximaFechaCorte(idEstudio, "040406") & " - " & My.Resources.Idioma.PruebasdeCumplimiento

            Case "P7"
                _referencia = My.Resources.Idioma.Ref & ": " & My.Resources.Idioma.RefSegPS & " " & My.Resources.Idioma.aa & " " & My.Resources.Idioma.FechaCorte & " " & CargarMaximaFechaCorte(idEstudio, "040407") & " - " & My.Resources.Idioma.PruebasSustantivas


        End Select
        Return _referencia
    End Function

    ''' <summary>
    ''' With no declared return type the function returns Object. It reads the first row of the
    ''' first table, and Left keeps the first 10 characters of the MaximaFechaCorte value after
    ''' converting it to text. The query must return at least one row.
    ''' </summary>
    Public Shared Function CargarMaximaFechaCorte(ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim daoEjecutarSeguimiento As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEjecucionSeguimiento
        Dim _dsMaximaFechaCorte As DataSet
        _dsMaximaFechaCorte = daoEjecutarSeguimiento.ConsultarMaximaFechadeCorte(idEstudio, idEtapa)
        Return Left(_dsMaximaFechaCorte.Tables(0).Rows(0).Item("MaximaFechaCorte"), 10)
    End Function
    Public Shared Function preliminar() As String
        Return My.Resources.Idioma.preliminar
    End Function
    Public Shared Function Final() As String
        Return My.Resources.Idioma.Definitivo
    End Function
    Public Shared Function sennor() As String
        Return My.Resources.Idioma.lblSr
    End Function
    Public Shared Function doctor() As String
        Return My.Resources.Idioma.lblDr
    End Function
    ''' <summary>
    ''' Returns nombreFuncionario from the first row of the typed dataset; the return type is Object
    ''' because none is declared.
    ''' </summary>
    Public Shared Function CargarNombreFuncionario(ByVal idFuncionario As Integer)
        Dim daoFuncionario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoFuncionario
        Dim _dsfuncionario As DsFuncionario
        _dsfuncionario = daoFuncionario.ConsultarFuncionarioPoridFuncionario(idFuncionario)
        Return _dsfuncionario.TblFuncionario(0).nombreFuncionario
    End Function
    ''' <summary>
    ''' Returns the cargo name from the first row; an id with no match leaves the dataset empty, and
    ''' indexing row 0 then fails.
    ''' </summary>
    Public Shared Function CargarCargoDestinatario(ByVal idCargo As Integer)
        Dim daoCargo As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        Dim _dsCargo As DsCargo
        _dsCargo = daoCargo.ConsultarCargoPoridCargo(idCargo)
        Return _dsCargo.TblCargo(0).nombreCargo
    End Function
    Public Shared Function CargarFraseCortesia(ByVal idFraseCortesia As Integer)
        Dim daoFraseCortesia As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dtFraseCortesia As DataSet
        ' The DAO takes the id as text, so it is converted with CStr.
        dtFraseCortesia = daoFraseCortesia.ConsultarFrasesdeCortesia(CStr(idFraseCortesia))
        Return dtFraseCortesia.Tables(0).Rows(0).Item("fraseCortesia")


    End Function
    ''' <summary>
    ''' Stage "040405" always yields "", whatever the level, so callers that append this value get
    ''' nothing extra for that stage. Unknown level codes also yield "".
    ''' </summary>
    Public Shared Function CargarNivelInforme(ByVal idNivelInforme As String, ByVal idEtapa As String) As String
      
        Dim _nivelinforme As String = ""
        If idEtapa = "040405" Then
            _nivelinforme = ""
        Else
            Select Case idNivelInforme
                Case "SA"
                    _nivelinforme = My.Resources.Idioma.PorSitiosAmenazas
                Case "AS"
                    _nivelinforme = My.Resources.Idioma.PorAreasySitios


                Case "AC"
                    _nivelinforme = My.Resources.Idioma.CosnsolidaAreas
                Case "P5"
                    _nivelinforme = My.Resources.Idioma.ControlInterno
                Case "P6"

                    _nivelinforme = My.Resources.Idioma.PruebasdeCumplimiento
                Case "P7"
                    _nivelinforme = My.Resources.Idioma.PruebasSustantivas
            End Select
        End If
       

        Return _nivelinforme
    End Function
    ''' <summary>
    ''' Unlike CargarFraseCortesia, this passes the Integer id straight to the DAO and reads the
    ''' "fraseDespedida" column.
    ''' </summary>
    Public Shared Function CargarFraseDespedida(ByVal idFraseDespedida As Integer)
        Dim daoFraseDespedida As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dtFraseDespedida As DataSet
        dtFraseDespedida = daoFraseDespedida.ConsultarFrasesdeDespedida(idFraseDespedida)
        Return dtFraseDespedida.Tables(0).Rows(0).Item("fraseDespedida")

    End Function
    ''' <summary>
    ''' Runs the estimated-hours query and formats "fechainicial" as dd/MM/yyyy; CargarFechaFinal
    ''' runs the same query again for the end date.
    ''' </summary>
    Public Shared Function CargarFechaInicio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim audDao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoDuracionEstimada
        Dim dsHoras As DataSet
        dsHoras = audDao.ConsultarHorasEstimadas(idEmpresa, idEstudio)
        Return Format(dsHoras.Tables(0).Rows(0).Item("fechainicial"), "dd/MM/yyyy")

    End Function
    ''' <summary>
    ''' The same query as CargarFechaInicio, but it formats the "fechafinal" column.
    ''' </summary>
    Public Shared Function CargarFechaFinal(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim audDao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoDuracionEstimada
        Dim dsHoras As DataSet
        dsHoras = audDao.ConsultarHorasEstimadas(idEmpresa, idEstudio)
        Return Format(dsHoras.Tables(0).Rows(0).Item("fechafinal"), "dd/MM/yyyy")

    End Function
    ''' <summary>
    ''' Gets the stage-one risk service through the service locator and returns nombreEstudio from
    ''' the first row of the loaded study.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicioSGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudios As DsEstudio
        dsEstudios = servicioSGR.CargarEstudio(idEstudio)
        Return dsEstudios.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Loads the study on every call, but returns " &lt;aa&gt; &lt;study name&gt;" only for P5, P6
    ''' and P7; every other level gives "".
    ''' </summary>
    Public Shared Function alEstudio(ByVal idEstudio As Integer, ByVal nivelInforme As String)
       
        Dim servicioSGR As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudios As DsEstudio
        dsEstudios = servicioSGR.CargarEstudio(idEstudio)
        Dim _alEstudio As String = ""
        Select Case nivelInforme
            Case "P5"
                _alEstudio = " " & My.Resources.Idioma.aa & " " & dsEstudios.TblEstudio(0).nombreEstudio

            Case "P6"
                _alEstudio = " " & My.Resources.Idioma.aa & " " & dsEstudios.TblEstudio(0).nombreEstudio

            Case "P7"
                _alEstudio = " " & My.Resources.Idioma.aa & " " & dsEstudios.TblEstudio(0).nombreEstudio


        End Select
        Return _alEstudio

    End Function
    ''' <summary>
    ''' Returns the name of a cargo: the ValidadorInforme column holds a cargo id, which is looked
    ''' up with DaoCargo. A DBNull validator gives "". The String ids go through CInt, so
    ''' non-numeric text throws.
    ''' </summary>
    Public Shared Function CargarValidadorInForme(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal Etapa As String, ByVal NivelInforme As String, ByVal idSitioSeleccionado As String, ByVal idEstudioArea As String, ByVal idFechaCorte As String) As String
        Dim daoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim _dtValidador As DataSet
        Dim nombreCargoValidador As String = ""
        Dim daoCargoValidador As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoCargo
        _dtValidador = daoCarta.ConsultarValidacionInforme(Etapa, idEmpresa, idEstudio, NivelInforme, CInt(idSitioSeleccionado), CInt(idEstudioArea), CInt(idFechaCorte), "")
        ' The DBNull test must come before the cargo lookup, because a null value cannot be used
        ' as an id.
        If IsDBNull(_dtValidador.Tables(0).Rows(0).Item("ValidadorInforme")) = False Then
            Dim _dsValidador As DsCargo
            _dsValidador = daoCargoValidador.ConsultarCargoPoridCargo(_dtValidador.Tables(0).Rows(0).Item("ValidadorInforme"))
            nombreCargoValidador = _dsValidador.Tables(0).Rows(0).Item("nombreCargo")
        Else
            nombreCargoValidador = ""
        End If
        Return nombreCargoValidador
    End Function
    ''' <summary>
    ''' Runs the same validation query as CargarValidadorInForme and formats fechaValidacionInforme
    ''' as dd/MM/yyyy. A DBNull date is not checked here.
    ''' </summary>
    Public Shared Function CargarFechaValidadoInForme(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal Etapa As String, ByVal NivelInforme As String, ByVal idSitioSeleccionado As String, ByVal idEstudioArea As String, ByVal idFechaCorte As String)
        Dim daoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim _dtValidador As DataSet
        _dtValidador = daoCarta.ConsultarValidacionInforme(Etapa, idEmpresa, idEstudio, NivelInforme, CInt(idSitioSeleccionado), CInt(idEstudioArea), CInt(idFechaCorte), "")
        Return Format(_dtValidador.Tables(0).Rows(0).Item("fechaValidacionInforme"), "dd/MM/yyyy")
    End Function
    ''' <summary>
    ''' Runs the same general letter query that NeedDataSource already ran, then formats fechaorigen
    ''' as dd/MM/yyyy.
    ''' </summary>
    Public Shared Function CargarFechaOrigen(ByVal idEstudio As Integer, ByVal idEmpresa As Integer, ByVal Etapa As String, ByVal idSitioSeleccionado As Integer, ByVal idEstudioArea As Integer, ByVal NivelInforme As String)
        Dim daoCarta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim _dtCarta As DataSet
        _dtCarta = daoCarta.ConsultardatosGeneralCartaEntrega(Etapa, idEmpresa, idEstudio, idSitioSeleccionado, idEstudioArea, NivelInforme, "")
        Return Format(_dtCarta.Tables(0).Rows(0).Item("fechaorigen"), "dd/MM/yyyy")
    End Function

    ''' <summary>
    ''' The sender is the processing-time report, so values come from its resolved parameters and
    ''' not from the property backing fields. The data source must be set on this instance, not on
    ''' the definition.
    ''' </summary>
    Protected Sub CartaEntrega_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim daoCartaReporte As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim _dataSet As DataSet
      
        ' The Integer variables receive ToString() results through implicit String-to-Integer
        ' conversion, so a non-numeric parameter value throws here.
        Dim _IdEtapa, NivelInforme As String
        Dim _idEmpresa, _IdEstudio, _idsitioseleccionado, _idFechaCorte, IdEstudioArea As Integer
        _IdEtapa = processingReport.Parameters("IdEtapa").ToString()
        _idEmpresa = processingReport.Parameters("IdEmpresa").ToString()
        _IdEstudio = processingReport.Parameters("IdEstudio").ToString()
        _idsitioseleccionado = processingReport.Parameters("IdSitioSeleccionado").ToString()
        IdEstudioArea = processingReport.Parameters("IdEstudioArea").ToString()
        _idFechaCorte = processingReport.Parameters("IdFechaCorte").ToString()
        NivelInforme = processingReport.Parameters("NivelInforme").ToString()
      
        ' Every later step reads row 0 of the first table, so this query must return at least one
        ' row.
        _dataSet = daoCartaReporte.ConsultardatosGeneralCartaEntrega(_IdEtapa, _idEmpresa, _IdEstudio, _idsitioseleccionado, IdEstudioArea, NivelInforme, "")
        ' Code 1 becomes the "Sr" label and code 2 the "Dr" label; any other value stays as it
        ' came from the query.
        If _dataSet.Tables(0).Rows(0).Item("para") = 1 Then
            _dataSet.Tables(0).Rows(0).Item("para") = sennor()
        ElseIf _dataSet.Tables(0).Rows(0).Item("para") = 2 Then
            _dataSet.Tables(0).Rows(0).Item("para") = doctor()
            
        End If
        ' The text box gets "<ciudadorigen>, dd/MM/yyyy", with the date taken from a second run of
        ' the general query.
        TxtCiudadFechaOrigen.Value = _dataSet.Tables(0).Rows(0).Item("ciudadorigen") + ", " + CargarFechaOrigen(_IdEstudio, _idEmpresa, _IdEtapa, _idsitioseleccionado, IdEstudioArea, NivelInforme)
        ' State 1 becomes the preliminary text and hides the validation box. State 2 becomes the
        ' final text and shows the validation paragraph. Other states leave the column value and
        ' the box visibility as they were.
        If _dataSet.Tables(0).Rows(0).Item("EstadoInforme") = 1 Then
            _dataSet.Tables(0).Rows(0).Item("EstadoInforme") = preliminar()
            Me.TxtValidacion.Visible = False
           
        ElseIf _dataSet.Tables(0).Rows(0).Item("EstadoInforme") = 2 Then
            _dataSet.Tables(0).Rows(0).Item("EstadoInforme") = Final()
            Me.TxtValidacion.Visible = True
            ' The validation paragraph reads as start text, validator cargo name, ", ", middle
            ' text, validation date, then closing text. Each lookup runs its own validation query.
            TxtValidacion.Value = ParrafoValidacionInicio() & " " & CargarValidadorInForme(_IdEstudio, _idEmpresa, _IdEtapa, NivelInforme, _idsitioseleccionado, IdEstudioArea, _idFechaCorte) & ", " & ParrafoValidacionCentral() & " " & CargarFechaValidadoInForme(_IdEstudio, _idEmpresa, _IdEtapa, NivelInforme, _idsitioseleccionado, IdEstudioArea, _idFechaCorte) & " " & ParrafoValidacionFinal()
        End If
        ' Merge copies the schema and rows into a table named "Table", which is the name that
        ' DataMember points to on the next lines.
        Dim table As DataTable = New DataTable("Table")
        table.Merge(_dataSet.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table

    End Sub
End Class
