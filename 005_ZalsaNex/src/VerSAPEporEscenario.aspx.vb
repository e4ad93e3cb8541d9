Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.Configuration
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Enum
Imports Com.Alvozo.LogicaNegocioImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Shows, for each risk scenario of a study, the threats with their inherent risk, existing
''' protection and residual risk as a coloured traffic light, and lets the user store an auditor
''' opinion for the chosen scenario. On first load, Page_Load reads the company and study ids from
''' the query string and fills the scenario list through LlenarDatosEscenarios. That method then
''' binds the threat grid, points the report viewer at the selected scenario, loads its opinion and
''' updates the stage states. The ids are copied into two labels so that postbacks can restore them.
''' EscenariossinOpinion is counted while the list is filled and read by ValidarEstados, so the list
''' must be filled before the states are checked; changing the scenario or saving runs the same
''' display steps again.
''' </summary>
Public Class VerSAPEporEscenario
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEscenarioSinOpinion As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEscenarioSeleccionado As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblVerSAPE As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ucErroresLN As Global.ZalsaNex.UCErroresLogicaNegocio
    Protected WithEvents lblSeleccionUnEscenario As Global.System.Web.UI.WebControls.Label
    Protected WithEvents drpEscenarios As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents lblopinionAuditor0 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtopinionAuditor As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvtxtopinionAuditor As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents lblDescripcionObligatoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnguardar As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnReporte As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblAmenaza As Global.System.Web.UI.WebControls.Label
    Protected WithEvents gvListaAmenaza As Global.System.Web.UI.WebControls.GridView
    ''' <summary>
    ''' Its Report is cast to the per-scenario protection report in MostrarSemaforo, so the viewer
    ''' must host that report type.
    ''' </summary>
    Protected WithEvents rvSemaforo As Global.Telerik.ReportViewer.WebForms.ReportViewer

    'Variables que almacenan el ID de la empresa y el ID del estudio
    'rescatan ambos datos de la página anterior
    Public idEmpresa, idEstudio, idEstudioCategoria As Integer

    ''' <summary>
    ''' Set to True only by obtenerNombreEmpresaAndEstudio, when the loaded study is not marked as
    ''' finished; otherwise it keeps its default False.
    ''' </summary>
    Public actualizarEstado As Boolean

    ''' <summary>
    ''' Counts the scenarios with no stored opinion. It starts at zero on every request because a
    ''' new page instance is created, LlenarDatosEscenarios adds to it, and ValidarEstados reads it
    ''' to choose which stage state to write.
    ''' </summary>
    Dim EscenariossinOpinion As Integer = 0
    ''' <summary>
    ''' Running sums filled by gvListaAmenaza_RowDataBound for each data row before the footer row
    ''' is bound.
    ''' </summary>
    Private TotalFilas As Integer = 0
    Private TotalRiesgoInherente As Decimal = 0
    Private TotalProteccionExistente As Decimal = 0
    Private TotalRiesgoResidual As Decimal = 0
    Private PromedioRiesgoInherente As Decimal = 0
    Private PromedioProteccionExistente As Decimal = 0
    Private PromedioRiesgoResidual As Decimal = 0

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request so that an error shown earlier does not remain
        ' visible.
        ucErroresLN.Visible = False

        ' All setup runs only on the first GET; postbacks rely on view state and on the ids saved
        ' in the labels below.
        If IsPostBack = True Then
        Else

            Dim Encabezado As EncabezadoAudap
            Encabezado = Master
            Dim ParamPagina As String
            ' Forwards the company, user and study ids to the menu and the breadcrumb so that
            ' their links keep the same context.
            ParamPagina = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            Encabezado.CargarMenu("0404", [Enum].audEnumEtapas.DiseñoControlInterno, ParamPagina, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            Encabezado.RutaPagina("040405020202", ParamPagina)

            ' Each id is read only when present; a missing value leaves the field at 0.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = CInt(Request("IdEstudio"))
                ' The names and the scenario list load only when a study id is given, because both
                ' queries are keyed by it.
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosEscenarios(idEstudio)
            End If
            ' The labels keep the ids in view state, so the postback handlers can recover them.
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblIdEstudio.Text = CStr(idEstudio)

            ' Runs again after LlenarDatosEscenarios has counted the scenarios without an opinion;
            ' when no study id was given, that count is 0.
            ValidarEstados()
            'metodo de validaciones apartir de la definidad por la empresa y el estudio
            validarPermisos()

            ' Runs once per first load, after the list and the states are set, and is run again in
            ' btnguardar_Click after each save.
            Dim estudioEscenario As New audDaoOpinionAuditorControlInterno
            estudioEscenario.ActualizarEstudioEscenarioEnlaTablaOpinion(CInt(Request("idEstudio")))


        End If

        ' Runs on every request, including postbacks, before the event handlers. The empty check
        ' keeps CInt from failing on a blank label.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = CInt(lblIdEstudio.Text)
        End If

    End Sub

    ''' <summary>
    ''' Sends users with no profile in the company to the no-permission page, and disables saving
    ''' for some profiles or when stage E5 is finished.
    ''' </summary>
    Public Sub validarPermisos()
        'EstadoE5 = (T)erminado, (P)endiente
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        ' The first row must exist, because its EstadoE5 value is read in the condition below.
        Dim estados As DataSet = dao.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim userEmpresa As DataSet
        Dim l_audDaoUsuario As New DaoUsuario
        ' The user comes from the session object, so a session must be active; the third argument
        ' is passed as 0.
        userEmpresa = l_audDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        ' An empty result means the user has no profile in this company; Response.Redirect ends
        ' the request, so the checks below do not run.
        If userEmpresa.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        'idPerfil 14 = Visor; idPerfil 18 = Visor Avanzado; idPerfil 17 = Editor
        If (userEmpresa.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or userEmpresa.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or userEmpresa.Tables(0).Rows(0)("idPerfil") = 17 Or estados.Tables(0).Rows(0)("EstadoE5") = "T") Then
            ' The condition uses Or, not OrElse, so every test is evaluated. Any one of them being
            ' true, for example a profile of 17, or EstadoE5 equal to "T" for any profile, makes
            ' the opinion read-only.
            btnguardar.Enabled = False
        End If
    End Sub
    '''Métodos que Validan del estado de las etapas (iconos semáforo) Si el estudio 
    '''ha sido terminado por el usuario muestra icono verde, de lo contrario muestra
    '''icono rojo. 
    Public Sub ValidarEstados()
        Dim daoEstados As New audDaoEstadosEtapas
        ' The first row's "maximo" is compared with the "id" query value to decide whether this
        ' page's step should be marked as done.
        Dim estadosMaximoPasoDeterminado As DataSet = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

        ' When every scenario has an opinion and the stored maximum is below the "id" value, state
        ' "T" is written with this page's route code (the one given to RutaPagina) and the next
        ' code. When neither branch applies, nothing is written.
        If EscenariossinOpinion = 0 And estadosMaximoPasoDeterminado.Tables(0).Rows(0)("maximo") < Request("id") Then
            ' The menu is reloaded after the state change so that its icons show the new state in
            ' this same response.
            Dim daositeMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
            daositeMap.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "040405020202", "040405020203")
            Dim Encabezado As EncabezadoAudap
            Encabezado = Master
            Dim ParamPagina As String
            ParamPagina = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            Encabezado.CargarMenu("0404", [Enum].audEnumEtapas.DiseñoControlInterno, ParamPagina, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        ElseIf EscenariossinOpinion > 0 Then
            ' When at least one scenario lacks an opinion, state "T" is written with the previous
            ' code and this page's code instead, and the menu is rebuilt the same way.
            Dim daositeMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
            daositeMap.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050201", "040405020202")
            Dim Encabezado As EncabezadoAudap
            Encabezado = Master
            Dim ParamPagina As String
            ParamPagina = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            Encabezado.CargarMenu("0404", [Enum].audEnumEtapas.DiseñoControlInterno, ParamPagina, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If
    End Sub

    ''' <summary>
    ''' Builds the scenario list with a status suffix, binds it, and then refreshes everything that
    ''' depends on the selected scenario. The parameter is not used for the query; the query string
    ''' value is used instead.
    ''' </summary>
    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer)
        Dim contSeleccionadas As Integer
        Dim escenario As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Each row carries an idEscenario, a descripcionEscenario and a seleccionado flag, and
        ' this method rewrites the last two before binding.
        Dim estudioEscenario As DsEstudioEscenario = escenario.ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(CInt(Request("idEstudio")))
        Dim dao As New audDaoOpinionAuditorControlInterno
        contSeleccionadas = 0
        For Each drEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In estudioEscenario.TblEstudioEscenario.Rows
            ' Uses the first six characters of the "id" query value, type "P" and the scenario id,
            ' the same key as LlenarDatosOpinion and the save in btnguardar_Click, so a saved
            ' opinion makes its scenario count as done.
            Dim opinion As DataSet = dao.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", drEscenario.idEscenario, 0, 0, "")
            If opinion.Tables(0).Rows.Count > 0 Then
                contSeleccionadas = contSeleccionadas + 1
                ' seleccionado marks that the scenario has an opinion; each scenario without one
                ' adds 1 to EscenariossinOpinion for ValidarEstados.
                drEscenario.seleccionado = True
            Else
                drEscenario.seleccionado = False
                EscenariossinOpinion = EscenariossinOpinion + 1
            End If
            contSeleccionadas = 0
        Next
        ' A second pass, after the flags are set, builds the text shown in the list.
        For Each drEscenarios As DsEstudioEscenario.TblEstudioEscenarioRow In estudioEscenario.TblEstudioEscenario.Rows
            If drEscenarios.seleccionado = True Then
                ' For example, scenario 3 with description "Incendio" and an opinion becomes
                ' "3-Incendio - " followed by the "lblTerminadoM" resource text; without an
                ' opinion, the "lblenEstudio" text is used.
                drEscenarios.descripcionEscenario = drEscenarios.idEscenario & "-" & drEscenarios.descripcionEscenario & " - " & (String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM")))
            Else
                drEscenarios.descripcionEscenario = drEscenarios.idEscenario & "-" & drEscenarios.descripcionEscenario & " - " & (String.Format(GetGlobalResourceObject("idioma", "lblenEstudio")))
            End If
        Next

        ' The value field is the scenario id, so SelectedValue is the id used by the grid, the
        ' report and the opinion queries.
        drpEscenarios.DataSource = estudioEscenario
        drpEscenarios.DataTextField = estudioEscenario.TblEstudioEscenario.descripcionEscenarioColumn.ColumnName
        drpEscenarios.DataValueField = estudioEscenario.TblEstudioEscenario.idEscenarioColumn.ColumnName

        ' Binding rebuilds the items and leaves the first one selected, which is why
        ' btnguardar_Click restores the previous selection afterwards.
        drpEscenarios.DataBind()

        ' These three steps must follow DataBind, because each reads drpEscenarios.SelectedValue.
        MostrarAmenazas()

        MostrarSemaforo()

        LlenarDatosOpinion()

        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Fills the opinion text box with the stored opinion of the selected scenario, or empties it.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        ' An empty list has no selected value, so the box is cleared and CInt is never called on
        ' an empty string.
        If drpEscenarios.SelectedValue = "" Then
            txtopinionAuditor.Text = ""
            Exit Sub
        End If
        Dim dao As New audDaoOpinionAuditorControlInterno
        Dim ds As DataSet = dao.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", CInt(drpEscenarios.SelectedValue), 0, 0, "")
        If ds.Tables(0).Rows.Count > 0 Then
            ' Only the first row is used, and surrounding spaces are removed.
            txtopinionAuditor.Text = Trim(ds.Tables(0).Rows(0)("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Binds the threat rows of the selected scenario; each bound row and the footer pass through
    ''' gvListaAmenaza_RowDataBound.
    ''' </summary>
    Private Sub MostrarAmenazas()
        Dim dao As IDaoEstudioAmenazaControl

        dao = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl)

        ' The selected value is passed as a string, so an empty list sends an empty value to the
        ' query.
        Dim dt As DataTable = dao.ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario(CInt(Request("idEstudio")), drpEscenarios.SelectedValue).Tables(0)
        gvListaAmenaza.DataSource = dt

        gvListaAmenaza.DataBind()

        gvListaAmenaza.Visible = True
    End Sub

    'Calcula el promedio de riego inherente
    Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer
        'se instancia el metodo consolidado de proteccion existente 
        Dim ConsolidadoProteccionExistente As New audDaoConsolidadoProteccionExistente
        ' The footer value comes from the first row of the consolidated per-scenario query, not
        ' from the running sums. The Integer return type rounds it, for example 12.6 to 13, and
        ' 2.5 to 2 under VB's round-half-to-even.
        Dim ConsolidadoProteccionExistenteds As DataSet = ConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorEscenario(Request("idEstudio"), drpEscenarios.SelectedValue)
        'Se retorna el promedio del riesgo inherente
        Return ConsolidadoProteccionExistenteds.Tables(0).Rows(0).Item("valorRiesgoInherente")
    End Function

    'Calcula el promedio de proteccion existente
    Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer
        'se instancia el metodo consolidado de proteccion existente 
        Dim ConsolidadoProteccionExistente As New audDaoConsolidadoProteccionExistente
        ' Same consolidated query as above, returning its "valorProteccion" column rounded to an
        ' Integer.
        Dim ConsolidadoProteccionExistenteds As DataSet = ConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorEscenario(Request("idEstudio"), drpEscenarios.SelectedValue)
        'Se retorna el promedio de la proteccion existente
        Return ConsolidadoProteccionExistenteds.Tables(0).Rows(0).Item("valorProteccion")
    End Function

    'Calcula el promedio del riesgo residual
    Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer
        'se instancia el metodo consolidado de proteccion existente 
        Dim ConsolidadoProteccionExistente As New audDaoConsolidadoProteccionExistente
        ' Same consolidated query, returning "valorriesgoresidual" rounded to an Integer.
        Dim ConsolidadoProteccionExistenteds As DataSet = ConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorEscenario(Request("idEstudio"), drpEscenarios.SelectedValue)
        'Se retorna el promedio del riesgo residual
        Return ConsolidadoProteccionExistenteds.Tables(0).Rows(0).Item("valorriesgoresidual")
    End Function

    'Metodo que retorna el color del promedio de riesgo inherente en el grid amenaza
    Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        'Se instancia la clase de daoestudioamenaza que calcula los colores del riesgo inherente
        Dim nivel As New DaoEstudioAmenaza
        ' The level lookup depends on the company as well as the value, so the same value may map
        ' to different colours in different companies.
        Dim ds As Data.DataSet = nivel.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("colorNivel").ToString
    End Function

    'Metodo que retorna el color del promedio de riesgo residual en el grid amenaza
    Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        'Se instancia la clase de daoconsolidado de proteccion existente que calcula los colores del riesgo residual
        Dim nivelRR As New audDaoConsolidadoProteccionExistente
        ' The residual level is found from the rounded inherent risk and protection averages; only
        ' "colorNivelRR" is used here.
        Dim ds As Data.DataSet = nivelRR.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0).Item("colorNivelRR").ToString
    End Function

    'Metodo que retorna el texto del promedio de riesgo inherente en el grid amenaza
    Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim textoRI As New DaoEstudioAmenaza
        ' Same lookup as ColorpromedioRiesgoinherente, reading the description column instead of
        ' the colour.
        Dim ds As Data.DataSet = textoRI.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function

    'Metodo que retorna el texto del promedio de riesgo residual en el grid amenaza
    Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        'se instancia el metodo consolidado de proteccion existente para retornar el texto del riesgo residual
        Dim ConsolidadoProteccionExistente As New audDaoConsolidadoProteccionExistente
        ' Same residual lookup as the colour method, returning the "riesgoResidual" text.
        Dim ConsolidadoProteccionExistenteds As DataSet = ConsolidadoProteccionExistente.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        'Se retorna el texto del riesgo residual
        Return ConsolidadoProteccionExistenteds.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function

    'Metodo que retorna el texto del promedio de proteccion existente en el grid amenaza
    Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        'Se instancia la clase de daoestudioamenaza que retorna el texto de valor de proteccion existente
        Dim nivel As New DaoEstudioAmenaza
        ' The protection description is looked up by value and company in the first row.
        Dim ds As Data.DataSet = nivel.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("proteccionExistente").ToString
    End Function

    'Metodo que retorna el valor del promedio de riesgo residual en el grid amenaza
    Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        'Se instancia la clase de daoconsolidado de proteccion existente que calcula los valores del riesgo residual
        Dim valorRR As New audDaoConsolidadoProteccionExistente
        ' The residual value is taken from the lookup, not computed on the page, and is returned
        ' as text for the footer cell.
        Dim ds As Data.DataSet = valorRR.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Colours the traffic-light cells of each data row from hidden colour labels, and fills the
    ''' footer row with the per-scenario averages, their descriptions and their colours.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Both labels must exist in the row template; a missing one would make the .Text reads
            ' below fail.
            Dim lblColorRI As Label = e.Row.FindControl("lblColorRI")
            Dim lblColorRR As Label = e.Row.FindControl("lblColorRR")

            'Columna semaforo
            Dim x As String = lblColorRI.Text
            ' Only the four colour words "rojo", "amarillo", "naranja" and "verde" are matched;
            ' any other value leaves cell 3 with its default style. Green uses white text, and the
            ' other colours use black.
            Select Case x
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
                    Exit Select
            End Select

            'Columna nivel de prioridad (Colores)
            Dim y As String = lblColorRR.Text
            ' Same mapping as above, applied to cell 8, the residual-risk priority column.
            Select Case y
                Case "rojo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "amarillo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "naranja"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "verde"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.White
                    Exit Select
            End Select

        End If

        ' Data rows are bound before the footer, so these sums are complete by the time the footer
        ' branch runs.
        If e.Row.RowType = DataControlRowType.DataRow Then
            TotalRiesgoInherente = TotalRiesgoInherente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente = TotalProteccionExistente + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalRiesgoResidual = TotalRiesgoResidual + Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            ' TotalFilas counts the data rows of the current binding and is passed to the average
            ' functions.
            TotalFilas = TotalFilas + 1

        ElseIf e.Row.RowType = DataControlRowType.Footer Then
            ' The footer label comes from the "Idioma" global resource, under the "Promedio" key.
            e.Row.Cells(1).Text = (String.Format(GetGlobalResourceObject("Idioma", "Promedio")))
            ' Cell 2 receives the rounded inherent-risk average; its text is passed on to the
            ' colour, description and residual lookups below.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)

            ' The cell text is converted back to an Integer for the lookup, so the lookups work on
            ' the rounded value.
            Dim x As String = ColorpromedioRiesgoinherente(e.Row.Cells(2).Text)
            Select Case x
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
                    Exit Select
            End Select
            'Columna Riesgo inherente promedio descripcion
            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(e.Row.Cells(2).Text)

            ' Cell 5 holds the rounded protection average, which is used with cell 2 for the
            ' residual value, colour and text.
            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            'Columna proteccion existente promedio descripcion
            e.Row.Cells(6).Text = TextopromedioproteccionExistente(e.Row.Cells(5).Text)

            'Columna riesgo residual promedio
            e.Row.Cells(7).Text = ValorRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            'Columna color riesgo residual promedio
            Dim y As String = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            ' The colour is set before the text below replaces the content of cell 8, so the
            ' description appears on the coloured background.
            Select Case y
                Case "rojo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "amarillo"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "naranja"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.Black
                    Exit Select
                Case "verde"
                    e.Row.Cells(8).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = System.Drawing.Color.White
                    Exit Select
            End Select
            'Columna riesgo residual promedio descripcion
            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)

            'FILA TOTAL PROMEDIO 
            e.Row.Cells(1).ForeColor = System.Drawing.Color.DarkOrange
            ' The average figures are shown in dark orange to set them apart from the data rows.
            e.Row.Cells(2).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = System.Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = System.Drawing.Color.DarkOrange

        End If

    End Sub

    ''' <summary>
    ''' Points the embedded report at the current study, company and selected scenario.
    ''' </summary>
    Private Sub MostrarSemaforo()
        Dim Reporte As ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorEscenario
        ' Report is cast to the per-scenario report type so that its id properties can be set.
        Reporte = rvSemaforo.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEstudio = CInt(Request("idEstudio"))
            Reporte.IdEmpresa = CInt(Request("IdEmpresa"))
            ' With an empty list, IdEscenario keeps its previous value and CInt is not called on
            ' an empty string.
            If drpEscenarios.SelectedValue <> "" Then Reporte.IdEscenario = CInt(drpEscenarios.SelectedValue)
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Only the company, study and user ids are passed, so the target report receives no
        ' scenario.
        Response.Redirect("~/Reportes/Etapa4/ReporteProteccionExistenteYRiesgoResidualSAPEPorEscenario.aspx?IdEmpresa=" + Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" + Request("idUsuario"))
    End Sub

    'Metodo que refresca los datos al seleccionar un escenario
    Protected Sub drpEscenarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpEscenarios.SelectedIndexChanged
        ' Refreshes the grid, the report and the opinion for the newly selected scenario, without
        ' rebuilding the list or the states.
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()
        ' Clears the saved-scenario marker and hides the success message so that a message from an
        ' earlier save does not stay on screen.
        lblEscenarioSeleccionado.Text = ""
        lblExito.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the study and company name labels from the first study row; the row must exist.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim SistemaDeGestionRiesgos As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim Estudio As DsEstudio = SistemaDeGestionRiesgos.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = Estudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = Estudio.TblEstudio(0).nombreEmpresa
        ' Only an unfinished study sets the flag; a finished one leaves it as it is.
        If Estudio.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub


    ''' <summary>
    ''' Saves the typed opinion for the selected scenario, then rebuilds the list and the display
    ''' while keeping the same scenario selected.
    ''' </summary>
    Protected Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        Dim dao As New audDaoOpinionAuditorControlInterno
        ' With no scenario selected, nothing is saved.
        If drpEscenarios.SelectedValue = "" Then Exit Sub
        ' The selected id is stored in a label because LlenarDatosEscenarios rebinds the list and
        ' moves the selection to the first item.
        lblEscenarioSeleccionado.Text = drpEscenarios.SelectedValue
        ' Saves under the same key that LlenarDatosEscenarios and LlenarDatosOpinion read (first
        ' six characters of "id", study, "P", scenario), with status "ER" and the session user's
        ' id.
        dao.GuardarOpinionAuditorControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", 0, CInt(drpEscenarios.SelectedValue), 0, txtopinionAuditor.Text, "ER", CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        ' The list is rebuilt so that the saved scenario's suffix changes to the finished text and
        ' the missing-opinion count is taken again.
        LlenarDatosEscenarios(CInt(Request("idEstudio")))
        ' Restores the selection saved above, then shows the grid, report and opinion of that
        ' scenario instead of the first item's.
        drpEscenarios.SelectedValue = lblEscenarioSeleccionado.Text
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()

        ' The success text comes from the "lblExito" resource and stays visible until the scenario
        ' is changed.
        lblExito.Text = (String.Format(GetGlobalResourceObject("idioma", "lblExito")))
        lblExito.Visible = True

        ' Runs again after the rebuild, using the count made during this request.
        ValidarEstados()

        ' Repeats the step that Page_Load runs on first load, now after the new opinion is stored.
        dao.ActualizarEstudioEscenarioEnlaTablaOpinion(CInt(Request("idEstudio")))

    End Sub
End Class
