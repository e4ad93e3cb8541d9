Imports System
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos


Partial Public Class ConsolidadoSAPEporEscenario
    Inherits BasePage

    'Variables globales de la pagina
    Public idEmpresa As Integer
    ''' <summary>
    ''' Public fields do not survive a postback, so Page_Load reloads idEmpresa and idEstudio from
    ''' lblIdEmpresa and lblIdEstudio on every request after the first load.
    ''' </summary>
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    ''' <summary>
    ''' Set to True by obtenerNombreEmpresaAndEstudio only when the loaded study's terminado flag is
    ''' False; in every other case it keeps its default of False.
    ''' </summary>
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Running counters filled by gvListaEscenarios_RowDataBound, one step per data row during a
    ''' single DataBind. They start at zero on every request because a new page object is built each
    ''' time. The averages shown in the footer are instead read from the database by the
    ''' calculodepromedio functions.
    ''' </summary>
    Dim TotalFilas As Integer = 0
    Dim TotalRiesgoInherente As Decimal = 0
    Dim TotalProteccionExistente As Decimal = 0
    Dim TotalRiesgoResidual As Decimal = 0
    Dim PromedioRiesgoInherente As Decimal = 0
    Dim PromedioProteccionExistente As Decimal = 0
    Dim PromedioRiesgoResidual As Decimal = 0

    ''' <summary>
    ''' On the first load this builds the menu, reads the ids, fills the grid and the opinion box,
    ''' and stores the ids in labels. On every request it then restores the ids from those labels,
    ''' sets the chart parameters and runs ValidarEstados before validarPermisos.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Carga la paginacion del menu y los botones d paginacion(guardar,regresar,etc)
        If Not IsPostBack Then
            '----------Carga el menu y el submenu de la pagina-----------'
            Dim myMaster As EncabezadoAudap
            Dim Parametros As String
            myMaster = Master
            ' The ids are copied into the query string as they arrive in the request; for example
            ' idEmpresa=3, idUsuario=7 and idEstudio=12 give
            ' "?idEmpresa=3&idUsuario=7&idEstudio=12".
            Parametros = "?" & "idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' CInt throws if idEstudio or IdEmpresa holds text that is not a number, so the menu
            ' call needs numeric values even though the checks below only test for Nothing.
            myMaster.CargarMenu("0404", 8, Parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            myMaster.RutaPagina("0404050401", Parametros)

            ' Request lookups in ASP.NET ignore case, so "IdEmpresa" and "idEmpresa" read the same
            ' parameter everywhere in this class.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                ' The grid and the opinion box are filled only on the first load, and only when
                ' IdEstudio is present; postbacks do not refill them.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosEscenarios()
                LlenarDatosOpinion()
            End If
            ' The labels carry the ids across postbacks. If IdEmpresa was absent, idEmpresa stays
            ' 0 and the label holds "0".
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio
        End If
        'Carga las variables IdEstudio y IdEmpresa desde los label que contienen estos valores (porque vienen dese otra pagina).'
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If
        'Carga la grafica'
        MostrarGraficaComparativaRIyRR()
        'Carga Estados
        ValidarEstados()
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Redirects users who have no profile in the company, and disables the save button for three
    ''' profile values or when the stage state EstadoE5 is "T".
    ''' </summary>
    Public Sub validarPermisos()

        'Consultar el estado del estudio##############
        Dim daoCierreEtapas5 As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstado As DataSet
        ' The condition below reads row 0 of this result, so the stage query must return at least
        ' one row for the study.
        dsEstado = daoCierreEtapas5.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        'CONSULTAR PERMISOS DEL USUARIO######
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPermisos As DataSet
        ' Needs the session object stored under WebCambios.DATOS_SESION; if it is missing, reading
        ' IdUsuario fails before any profile check takes place.
        dsPermisos = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        'Validación de Perfil
        If dsPermisos.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with a single argument ends the response, so the Rows(0) read
            ' below is never reached when there are no profile rows.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Validaciones de deshabilitacion de controles para el auditor#####
        If dsPermisos.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPermisos.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPermisos.Tables(0).Rows(0).Item("idPerfil") = 17 Or dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            'Desabilita controles
            btnguardarOpinionAuditor.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the highest finished step and whether an opinion is stored for this screen, then
    ''' updates the site-map states and reloads the master menu so it shows the new state. Page_Load
    ''' calls it on every request, and the save handler calls it again.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim daoMaximoPaso As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        ' Row 0 of this result is read in the condition below, even when no opinion exists.
        Dim dsPasos As DataSet = daoMaximoPaso.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        Dim daoOpinionAuditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        ' The key is the first six characters of the "id" parameter (Left returns the whole string
        ' if it is shorter). LlenarDatosOpinion and the save handler use the same key and
        ' arguments, so the read, the save and this check all refer to the same stored opinion.
        Dim dsValidacion As DataSet = daoOpinionAuditor.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, "ER")

        ' VB And evaluates both sides. If an opinion exists and maximo is not below id, neither
        ' branch runs and nothing changes. If no opinion exists, the second branch runs whatever
        ' the step value is.
        If dsValidacion.Tables(0).Rows.Count > 0 And dsPasos.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            Dim daositemactual As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            ' Both branches mark the state "T" for the same parent code; they differ only in the
            ' last code passed.
            daositemactual.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "04040503", "0404050402")
            Dim myMaster As EncabezadoAudap
            Dim Parametros As String
            myMaster = Master
            Parametros = "?" & "idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' The menu is rebuilt after the state update so it shows the change. On a first load
            ' this is a second CargarMenu call, following the one in Page_Load.
            myMaster.CargarMenu("0404", 8, Parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        ElseIf dsValidacion.Tables(0).Rows.Count = 0 Then
            Dim daositemactual1 As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            daositemactual1.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "04040503", "0404050401")
            Dim myMaster As EncabezadoAudap
            Dim Parametros As String
            myMaster = Master
            Parametros = "?" & "idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            myMaster.CargarMenu("0404", 8, Parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If
    End Sub


    'Objtener el nombre de la empresa y el nombre del Estudio"
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' The data access implementation comes from the service locator. Reading TblEstudio(0)
        ' fails if the study id matches no row.
        Dim daoEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = daoEstudio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        ' Only an explicit False sets the flag; a finished study leaves actualizarEstado at its
        ' default.
        If dsEstudio.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub

    'Crear la grafica comparativa'
    Private Sub MostrarGraficaComparativaRIyRR()
        ' The report object is taken from the rvSemaforo viewer. Its ids are set only when
        ' IdEmpresa is present; idEstudio is read with a different letter case, which returns the
        ' same value.
        Dim miReporte As Com.Alvozo.Reportes.ReporteGraficaConsolidadoPEporEscenario
        miReporte = rvSemaforo.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            miReporte.IdEstudio = CInt(Request("idEstudio"))
            miReporte.IdEmpresa = CInt(Request("IdEmpresa"))
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub

    ''' <summary>
    ''' Loads one consolidated row per scenario and makes three extra queries for each row: its
    ''' hallazgos, its inherent-risk text and color, and its protection text. It then binds the
    ''' enriched table to the grid.
    ''' </summary>
    Public Sub LlenarDatosEscenarios()
        Dim DaoConsultarConsolidadoPorControlyEscenario As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim DaoConsultarConsolidadoPorControlyEscenarioImp As DataSet = DaoConsultarConsolidadoPorControlyEscenario.ConsolidadoProteccionExistentePorEscenario(CInt(Request("idEstudio")), "")
        Dim DaoConsultarColores = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim DaosColoresPorRiesgo As DataSet
        Dim DaoConsultarColoresyValorProteccionyRR As DataSet
        Dim DaosColoresPorRR As DataSet
        Dim Hallazgo As Integer
        Dim dsHallazgos As DataSet
        For Each dr As DataRow In DaoConsultarConsolidadoPorControlyEscenarioImp.Tables(0).Rows()
            ' Builds a list of hallazgo ids separated by CRLF and "- ". For ids 4 and 9, starting
            ' from an empty value, the loop gives "4\r\n- 9\r\n- " (10 characters). Trim removes
            ' the trailing space (leaving 9), and Left keeps 8 characters, which yields "4\r\n-
            ' 9\r\n".
            dsHallazgos = DaoConsultarConsolidadoPorControlyEscenario.EscenariosConHallazgosAuditoria(CInt(Request("idEstudio")), CInt(dr("idEscenario")))
            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                Hallazgo = 1
                For Each hallazgodr As DataRow In dsHallazgos.Tables(0).Rows
                    dr("Hallazgo") = dr("Hallazgo") & hallazgodr("idHallazgo") & Chr(13) & Chr(10) & "- "
                    Hallazgo = Hallazgo + 1
                Next
                dr("Hallazgo") = Left(dr("Hallazgo"), Len(Trim(dr("Hallazgo"))) - 1)
            Else
                dr("Hallazgo") = ""
            End If
            ' If the lookup returns several rows, the last one wins. If it returns none,
            ' RiesgoInherente and colorNivel keep the values the consolidated query gave.
            DaosColoresPorRiesgo = DaoConsultarColores.ConsultarColoryTextoRiesgoInherente(dr("valorRiesgoInherente"), CInt(Request("idEmpresa")))
            For Each dr1 As DataRow In DaosColoresPorRiesgo.Tables(0).Rows
                dr("RiesgoInherente") = dr1("descripcionRiesgoInherente")
                dr("colorNivel") = dr1("colorNivel")
            Next
            ' Only the protection text is copied from this lookup. The color used for the residual
            ' cell comes from the lblColorRR template label.
            DaoConsultarColoresyValorProteccionyRR = DaoConsultarColores.ConsultarColoryTextoValorProteccionyRiesgoResidual(dr("valorProteccion"), CInt(Request("idEmpresa")))
            For Each dr2 As DataRow In DaoConsultarColoresyValorProteccionyRR.Tables(0).Rows
                dr("proteccionExistente") = dr2("proteccionExistente")
            Next
        Next
        ' DataBind raises RowDataBound for each data row and then for the footer, which is what
        ' fills the running totals.
        gvListaEscenarios.DataSource = DaoConsultarConsolidadoPorControlyEscenarioImp.Tables(0)
        gvListaEscenarios.DataBind()
        gvListaEscenarios.Visible = True
    End Sub

    ''' <summary>
    ''' Colors cell 3 (inherent risk) and cell 8 (residual risk) from the hidden lblColorRI and
    ''' lblColorRR labels. Those labels must exist in the template, and the cell indexes follow the
    ''' column order in the markup.
    ''' </summary>
    Protected Sub gvListaEscenarios_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEscenarios.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            'CARGAR COLORES RIESGO INHERENTE, CUANDO SE ESTA CONSULTANDO LOS CONTROLES RI
            Dim lblColor As Label
            Dim lblColorRR As Label
            Dim ColorRI As String
            Dim ColorRR As String
            lblColor = CType(e.Row.FindControl("lblColorRI"), Label)
            lblColorRR = CType(e.Row.FindControl("lblColorRR"), Label)
            ColorRI = lblColor.Text
            ' Only the four Spanish color words are recognised; any other value keeps the default
            ' cell style. Green gets white text and the others black.
            If ColorRI = "rojo" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Red
                e.Row.Cells(3).ForeColor = Drawing.Color.Black
            ElseIf ColorRI = "amarillo" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                e.Row.Cells(3).ForeColor = Drawing.Color.Black
            ElseIf ColorRI = "naranja" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Orange
                e.Row.Cells(3).ForeColor = Drawing.Color.Black
            ElseIf ColorRI = "verde" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Green
                e.Row.Cells(3).ForeColor = Drawing.Color.White
            End If

            ColorRR = lblColorRR.Text
            If ColorRR = "rojo" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Red
                e.Row.Cells(8).ForeColor = Drawing.Color.Black

            ElseIf ColorRR = "amarillo" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                e.Row.Cells(8).ForeColor = Drawing.Color.Black
            ElseIf ColorRR = "naranja" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Orange
                e.Row.Cells(8).ForeColor = Drawing.Color.Black
            ElseIf ColorRR = "verde" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Green
                e.Row.Cells(8).ForeColor = Drawing.Color.White
            End If
        End If

        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' Convert.ToDecimal throws on DBNull, so every bound row needs numeric
            ' valorRiesgoInherente and valorProteccion values.
            TotalRiesgoInherente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalRiesgoResidual += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalFilas += 1
        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then
            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            ' The Integer result becomes the cell's text, and that text is converted back to
            ' Integer when passed to the color and text functions; for example 3 becomes "3",
            ' which becomes 3 again.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)
            Dim ColorPromedioRI As String = ColorpromedioRiesgoinherente(e.Row.Cells(2).Text)
            If ColorPromedioRI = "rojo" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Red
                e.Row.Cells(3).ForeColor = Drawing.Color.Black

            ElseIf ColorPromedioRI = "amarillo" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                e.Row.Cells(3).ForeColor = Drawing.Color.Black
            ElseIf ColorPromedioRI = "naranja" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Orange
                e.Row.Cells(3).ForeColor = Drawing.Color.Black
            ElseIf ColorPromedioRI = "verde" Then
                e.Row.Cells(3).BackColor = Drawing.Color.Green
                e.Row.Cells(3).ForeColor = Drawing.Color.White
            End If
            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(e.Row.Cells(2).Text)
            ' Cell 5 holds the protection average. Cells 7 and 8 are derived from cells 2 and 5
            ' through three separate queries that take the same two inputs.
            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            e.Row.Cells(6).Text = TextopromedioproteccionExistente(e.Row.Cells(5).Text)
            e.Row.Cells(7).Text = ValorRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            Dim Colorpromedio7 As String = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            If Colorpromedio7 = "rojo" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Red
                e.Row.Cells(8).ForeColor = Drawing.Color.Black

            ElseIf Colorpromedio7 = "amarillo" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                e.Row.Cells(8).ForeColor = Drawing.Color.Black
            ElseIf Colorpromedio7 = "naranja" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Orange
                e.Row.Cells(8).ForeColor = Drawing.Color.Black
            ElseIf Colorpromedio7 = "verde" Then
                e.Row.Cells(8).BackColor = Drawing.Color.Green
                e.Row.Cells(8).ForeColor = Drawing.Color.White
            End If
            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = Drawing.Color.DarkOrange
        End If
    End Sub

    ''' <summary>
    ''' Returns valorRiesgoInherente from row 0 of the study's totals query; the two parameters take
    ''' no part in the result. Converting the value to Integer rounds half to even, so 2.5 gives 2
    ''' and 3.5 gives 4.
    ''' </summary>
    Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim DaoConsultarConsolidadoPorControlyEscenario As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim DaoConsultarConsolidadoPorControlyEscenarioImp As DataSet = DaoConsultarConsolidadoPorControlyEscenario.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(CInt(Request("idEstudio")))
        Return DaoConsultarConsolidadoPorControlyEscenarioImp.Tables(0).Rows(0).Item("valorRiesgoInherente")
    End Function
    ''' <summary>
    ''' Works like the inherent-risk average, but reads valorProteccion from the same totals query,
    ''' which is run again.
    ''' </summary>
    Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim DaoConsultarConsolidadoPorControlyEscenario As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim DaoConsultarConsolidadoPorControlyEscenarioImp As DataSet = DaoConsultarConsolidadoPorControlyEscenario.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(CInt(Request("idEstudio")))
        Return DaoConsultarConsolidadoPorControlyEscenarioImp.Tables(0).Rows(0).Item("valorProteccion")
    End Function
    ''' <summary>
    ''' Reads valorriesgoresidual from the same totals query and converts it to Integer in the same
    ''' way.
    ''' </summary>
    Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer
        Dim DaoConsultarConsolidadoPorControlyEscenario As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim DaoConsultarConsolidadoPorControlyEscenarioImp As DataSet = DaoConsultarConsolidadoPorControlyEscenario.TotalPromedioConsolidadoProteccionExistentePorEscenarioRiesgo(CInt(Request("idEstudio")))
        Return DaoConsultarConsolidadoPorControlyEscenarioImp.Tables(0).Rows(0).Item("valorriesgoresidual")
    End Function

    ''' <summary>
    ''' Row 0 must exist, which means the company must have a band configured for this value;
    ''' otherwise the footer fails.
    ''' </summary>
    Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim DaoConsultarColores = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim DaosColoresPorRiesgo As DataSet = DaoConsultarColores.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return DaosColoresPorRiesgo.Tables(0).Rows(0).Item("colorNivel").ToString
    End Function

    ''' <summary>
    ''' Looks up the residual color for the pair of averages; the residual text and value functions
    ''' below run the same query and read other columns.
    ''' </summary>
    Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoColorRiesgoresidual As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsColorRIsgoresidual As DataSet = daoColorRiesgoresidual.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dsColorRIsgoresidual.Tables(0).Rows(0).Item("colorNivelRR").ToString
    End Function

    ''' <summary>
    ''' Same lookup as the color function, but returns the descriptive text shown in footer cell 3.
    ''' </summary>
    Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim DaoConsultarColores = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim DaosColoresPorRiesgo As DataSet = DaoConsultarColores.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return DaosColoresPorRiesgo.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function

    Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoColorRiesgoresidual As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsColorRIsgoresidual As DataSet = daoColorRiesgoresidual.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dsColorRIsgoresidual.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function

    Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim daoColorRiesgoresidual As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim dsColorRIsgoresidual As DataSet = daoColorRiesgoresidual.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dsColorRIsgoresidual.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Returns the protection text for the average from the protection lookup; row 0 must exist.
    ''' </summary>
    Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        Dim DaoConsultarColores = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenaza
        Dim DaosColoresPorProteccion As DataSet = DaoConsultarColores.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, CInt(Request("idEmpresa")))
        Return DaosColoresPorProteccion.Tables(0).Rows(0).Item("proteccionExistente").ToString
    End Function

    ''' <summary>
    ''' Shows the stored opinion with surrounding spaces trimmed, or empty text when none exists for
    ''' the key described in ValidarEstados.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim daoOpinionAuditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        Dim dsOpinionAuditor As DataSet = daoOpinionAuditor.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, "ER")
        If dsOpinionAuditor.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(dsOpinionAuditor.Tables(0).Rows(0).Item("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Page_Load runs ValidarEstados before this handler runs, while no opinion may yet exist.
    ''' Calling it again after saving updates the menu states in the same response.
    ''' </summary>
    Protected Sub btnguardarOpinionAuditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnguardarOpinionAuditor.Click
        Dim daoOpinionAuditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        ' Saves under the same key and arguments that LlenarDatosOpinion and ValidarEstados read,
        ' together with the user id from the session.
        daoOpinionAuditor.GuardarOpinionAuditorControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, txtopinionAuditor.Text, "ER", CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        'Llamado al mensaje de exito
        'Cargando el mensaje de exito
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ValidarEstados()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Passes the request's ids unchanged to the report page.
        Response.Redirect("~/Reportes/audEtapa5/ReporteConsolidadoPEporEscenario.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
