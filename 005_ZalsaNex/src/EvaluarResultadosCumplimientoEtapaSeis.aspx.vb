Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatos
Imports LogicaNegocio
Imports LogicaNegocio.SistemaGestionRiesgos
Imports LogicaNegocio.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI.Page
Imports Com.Alvozo.AccesoDatosImpl

Public Class EvaluarResultadosCumplimientoEtapaSeis
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything inside this block runs only on the first GET. Postbacks from the drop-downs
        ' and the report button skip the re-evaluation and rely on view state for the bound
        ' controls.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The company and study ids are copied into labels so later code can read them
                ' from view state. If the parameter is absent, the label keeps its markup text,
                ' and the CInt calls below depend on that text being numeric.
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' Runs before the menu is built, so an unknown study id fails here first.
            ObtenerNombresDeEstudioYEmpresa(CInt(Me.lblIdEstudio.Text))
            Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' The same query string of company, user and study is rebuilt for both header calls,
            ' so links from the master page keep the current context.
            menu.CargarMenu("0404", 6, "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            menu.RutaPagina("0404060202", "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text)

            ' Order matters: the site and threat drop-downs must be bound before the control grid,
            ' the results grid and the finding labels read their SelectedValue. Re-evaluation must
            ' also finish before the results grid is filled, so that the grid shows the rows just
            ' saved.
            Me.Cargarsitio()
            Me.CargarControl()
            Me.EvaluaryGenerarHallazgos()
            Me.CargarResultadosEvaluacion()
            Me.CargarHallazgoAuditoriaporSitioyAmenaza()

            ' These two calls run after the evaluation and display are complete. Both use the same
            ' six-character stage prefix and study id as the rest of the page.
            Dim DaoAuditoria As New audDaoCheckList
            DaoAuditoria.QuitaramenazasporSitiodeEvaluacion(Left(Request("id"), 6), Request("idEstudio"))
            DaoAuditoria.QuitarHallazgosporSitioyamenaza(Left(Request("id"), 6), Request("idEstudio"))
        End If
        ' Runs on every request, including postbacks, so the stage state and the side menu are
        ' re-checked each time the page is processed.
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Reads only the first row of the study dataset, so a study id with no rows throws an index
    ''' error instead of leaving the labels blank.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        'Obtener nombres del estudio y la empresa
        Dim SistemaGestion As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = SistemaGestion.CargarEstudio(idEstudio)

        Me.lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub
#Region "Funcionalidades usuario externo"
    ''' <summary>
    ''' Decides whether the page's step can be marked as finished and which following step the menu
    ''' should open. It compares the highest finished step with the current page id, and it checks
    ''' whether any completed site still has findings.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim dao As New audDaoEstadosEtapas
        Dim ds As DataSet = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

        Dim Loconsulto As New audDaoHallazgos
        Dim ds1 As DataSet
        Dim daositio As New DaoSitio
        Dim dsPerf As DataSet
        Dim dao3 As New DaoUsuario
        ' The first row's idPerfil decides the site filter. Profile 17 passes the session user's
        ' id as the last argument, limiting the query to that user's sites. Any other profile
        ' passes an empty string and gets all sites.
        dsPerf = dao3.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
        'Seleccionar si el usuario logueado es un usuario auditado o uno interno puede revisar los check list de todos los sitios para cargar el menú lateral
        If dsPerf.Tables(0).Rows(0)("idPerfil") = 17 Then
            ds1 = daositio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            ds1 = daositio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "")
        End If


        ' The step is only promoted when the stored maximum is below the current page id. Once a
        ' later step has been recorded, revisiting this page changes nothing.
        If (ds.Tables(0).Rows(0)("maximo") < Request("id")) Then
            If (ds1.Tables(0).Rows.Count > 0) Then
                'Esta fecha la utilizo para darle movilidad al menu
                Dim daosite As SiteMapDao = SiteMapDao.ObtenerInstancia
                ' Marks the current step with "T". If at least one site still has findings, the
                ' next page enabled is the first of the two possible follow-up codes.
                daosite.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060202", "0404060203")

                Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
                menu.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            ElseIf ds1.Tables(0).Rows.Count = 0 Then
                'Esta fecha la utilizo para darle movilidad al menu
                Dim daosite As SiteMapDao = SiteMapDao.ObtenerInstancia
                ' With no sites left with findings, a different follow-up page code is enabled, so
                ' the flow skips the step that depends on findings.
                daosite.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060202", "0404060204")

                Dim menu As EncabezadoAudap = CType(Master, EncabezadoAudap)
                menu.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Evalúa y genera hallazgos
    ''' </summary>
    Public Sub EvaluaryGenerarHallazgos()
        ' Computes one compliance row per completed site and threat, stores it, and creates or
        ' removes findings for it. It then rebuilds the sets of sites and threats that continue to
        ' later stages.
        Dim DaoEstudioAmenaza As New DaoEstudioAmenaza
        Dim DaoAuditoria As New audDaoEvaluacionCumplimiento
        Dim Dao As New audDaoHallazgos
        Dim Rt As DataSet
        Dim ds As New DsEvaluacionCumplimiento
        Dim dsCausas, consulta, Rt4, Rt5 As DataSet
        Dim dr As DataRow
        Dim rw As DsEvaluacionCumplimiento.TblEvaluacionCumplimientoRow
        ' i tracks the index of the row just added to the typed table. The table starts empty and
        ' rows are only appended, so i always equals Rows.Count - 1 after each add.
        Dim i As Integer = 0
        ' D numbers the causes within a single finding and is reset to 1 after each saved finding.
        Dim D As Integer = 1
        Dim dsEstudio As DsEstudioAmenaza
        Dim daositio As New DaoSitio

        Dim dsPerf As DataSet
        Dim daoU As New DaoUsuario
        dsPerf = daoU.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), CInt(Request("idEstudio")))

        'Seleccionar si el usuario logueado es un usuario auditado o uno interno puede revisar los check list de todos los sitios para cargar el menú lateral
        If dsPerf.Tables(0).Rows(0)("idPerfil") = 17 Then
            consulta = daositio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            consulta = daositio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "")
        End If

        'Este ciclo od llena el ds con los datos necesarios para realizar la evaluación del cumplimiento
        For Each dr In consulta.Tables(0).Rows
            ' Loads every threat for the current site. Each threat yields exactly one evaluation
            ' row in ds.
            Rt = DaoAuditoria.AmenazasporSitio(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "", CStr(dr("idSitioSeleccionado")))
            For Each Dr1 As DataRow In Rt.Tables(0).Rows
                ds.TblEvaluacionCumplimiento.AddTblEvaluacionCumplimientoRow(ds.TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow())
                'Consulta que carga los datos necesarios por sitio y amenaza
                Rt4 = DaoAuditoria.ControlesporSitioyAmenazaVerificados(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(dr("idSitioSeleccionado")), CStr(Dr1("idEstudioAmenaza")))
                ds.TblEvaluacionCumplimiento(i).idSitioSeleccionado = CInt(dr("idSitioSeleccionado"))
                ds.TblEvaluacionCumplimiento(i).idEstudioAmenaza = CInt(Dr1("idEstudioAmenaza"))
                'Suma el puntaje máximno
                ds.TblEvaluacionCumplimiento(i).puntajeMaximoposible = Rt4.Tables(0).Rows.Count * 5
                'suma el puntaje obtenido
                Dim sumaPuntaje As Object = Rt4.Tables(0).Compute("sum(valorRespuesta)", "")
                ' With no verified controls, Compute returns DBNull, and the obtained score
                ' becomes 0 instead of failing the conversion.
                ds.TblEvaluacionCumplimiento(i).puntajeobtenido = If(IsDBNull(sumaPuntaje), 0, CInt(sumaPuntaje.ToString()))
                'Calcula el porcentaje de cumplimiento
                ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento = If(ds.TblEvaluacionCumplimiento(i).puntajeMaximoposible = 0, 0D, CDec(String.Format("{0:C2}", (ds.TblEvaluacionCumplimiento(i).puntajeobtenido / ds.TblEvaluacionCumplimiento(i).puntajeMaximoposible) * 100)))
                'Determina el rango al que pertenece el porcentaje
                If ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento > 80 And ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento <= 100 Then
                    ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje = 1
                ElseIf ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento > 60 And ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento <= 80 Then
                    ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje = 2
                ElseIf ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento > 40 And ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento <= 60 Then
                    ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje = 3
                ElseIf ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento > 20 And ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento <= 40 Then
                    ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje = 4
                ElseIf ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento >= 0 And ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento <= 20 Then
                    ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje = 5
                End If
                ''''''''''' Cargado id de la etapa '''''''''''''''''''''
                ds.TblEvaluacionCumplimiento(i).idEtapa = Left(Request("id"), 6)
                ' Only the first row of the returned threat dataset is used, for its threat id and
                ' description.
                dsEstudio = DaoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenaza(ds.TblEvaluacionCumplimiento(i).idEstudioAmenaza)
                ''''''Consulta los nombres del resultado de la evaluación para crear la descripción del hallazgo
                Rt5 = DaoAuditoria.ConsultarDatosporidRangoPorcentaje(ds.TblEvaluacionCumplimiento(i).idRangoPorcentaje)
                ' Builds the finding text from localized labels in the "idioma" resource. The
                ' result reads label: site id, label: threat id - threat description, label:
                ' percentage, followed by the protection and residual-risk descriptions for the
                ' range.
                ds.TblEvaluacionCumplimiento(i).descripcionHallazgo = CStr(String.Format(CStr(GetGlobalResourceObject("idioma", "idSitio")), New Object() {}) & ": " & CStr(ds.TblEvaluacionCumplimiento(i).idSitioSeleccionado) & ", " & String.Format(CStr(GetGlobalResourceObject("idioma", "lblAmenaza")), New Object() {}) & ": " & CStr((dsEstudio.TblEstudioAmenaza(0)).idAmenaza) & " - " & (dsEstudio.TblEstudioAmenaza(0)).descripcionAmenaza & ", " & String.Format(CStr(GetGlobalResourceObject("idioma", "porcentajeCumplimiento")), New Object() {}) & ": " & CStr(ds.TblEvaluacionCumplimiento(i).porcentajeCumplimiento) & ", " & String.Format(CStr(GetGlobalResourceObject("idioma", "pe")), New Object() {}) & ": " & Rt5.Tables(0).Rows(0)("descripcionProteccionexistente") & ", " & String.Format(CStr(GetGlobalResourceObject("idioma", "rr")), New Object() {}) & ": " & Rt5.Tables(0).Rows(0)("descripcionRiesgoResidual"))

                ' Causes start empty and are filled only in the save loop below, and only for rows
                ' at or below 80 percent.
                ds.TblEvaluacionCumplimiento(i).CausasHallazgo = ""
                i = i + 1
            Next
        Next

        Try
            ' Every evaluation row is saved, whatever its percentage. Findings are then reconciled
            ' against the same 80 percent threshold used for range 1.
            For Each rw In ds.TblEvaluacionCumplimiento.Rows
                DaoAuditoria.GuardarEvaluacion(rw)

                'Valida si existe algún hallazgo para determinar si fue eliminado hallazgo
                Rt = Dao.ConsultarHallazgosporSitioyAmenaza(rw.idSitioSeleccionado, CInt(Request("idEstudio")), Left(Request("id"), 6), CStr(rw.idEstudioAmenaza))
                ' A row above 80 percent that still has a stored finding has that finding removed.
                ' Above 80 percent with no stored finding, nothing happens.
                If rw.porcentajeCumplimiento > 80 And Rt.Tables(0).Rows.Count > 0 Then
                    Dao.EliminarHallazgoPruebas(rw.idSitioSeleccionado, rw.idEstudioAmenaza, CInt(Request("idEstudio")), Left(Request("id"), 6))
                ElseIf rw.porcentajeCumplimiento <= 80 Then
                    ' At or below 80 percent, the reasons for the site and threat are joined into
                    ' a numbered list, each item on a new line. Example: two reasons A and B give
                    ' a leading CRLF, then "1) A", CRLF, "2) B".
                    dsCausas = DaoAuditoria.MotivosconIdyNombreporSitioyAmenaza(CInt(Request("idEstudio")), Left(Request("id"), 6), CStr(rw.idSitioSeleccionado), CStr(rw.idEstudioAmenaza))
                    For Each Drw As DataRow In dsCausas.Tables(0).Rows
                        rw.CausasHallazgo = CStr(rw.CausasHallazgo & vbCrLf & CStr(D) & ") " & Drw("Motivo"))
                        D = D + 1
                    Next
                    ' Resetting D restarts numbering at 1 for the next finding.
                    D = 1
                    ' Saves the finding with type "PC", the stage prefix, the causes and the user
                    ' id from the query string. CausasHallazgo is cleared afterwards so the text
                    ' does not carry over if the row is reused.
                    Dao.GuardarHallazgoPruebas(rw.idEstudioAmenaza, CInt(Request("idEstudio")), rw.idSitioSeleccionado, rw.descripcionHallazgo, "PC", Left(Request("id"), 6), rw.CausasHallazgo, CInt(Request("idUsuario")))
                    rw.CausasHallazgo = ""
                End If
            Next
            ' Runs once after all rows are reconciled, not once per row.
            EliminarHallazgosSitiosqueYanoExisten()

            'consulta los sitios que deben seguir para la etapa 7 de las pruebas sutantivas y almacena y los siste que no lo van a continuar son elimando 
            Dim ds1 As DataSet = daositio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "")
            ' Every site that still has findings in a completed state gets a weakness record, but
            ' only when none exists yet, so repeated page loads do not create duplicates.
            For Each dr1 As DataRow In ds1.Tables(0).Rows
                Dim ds3 As DataSet = DaoAuditoria.ConsultarExistenciadeSitioConDebilidad(CInt(dr1("idSitioSeleccionado")))
                If ds3.Tables(0).Rows.Count = 0 Then
                    DaoAuditoria.InsertarSitioCondebilidad(CInt(dr1("idSitioSeleccionado")))
                End If
            Next


            'Consulta los sitios que tienen amenazas con  debilidades, si no existen adiciona el sitio nuevo
            Dim ds2 As DataSet = DaoAuditoria.ConsultarSitiosConDebilidad(Left(Request("id"), 6), CInt(Request("idEstudio")))
            ' Each weakness site for the stage and study is inserted through the three-argument
            ' overload, but only when no matching record is found by its weakness id.
            For Each dr2 As DataRow In ds2.Tables(0).Rows
                Dim ds4 As DataSet = DaoAuditoria.ConsultarExistenciaSitiosConDebilidadenTablaSitio(CInt(dr2("idSitioDebilidad")))
                If ds4.Tables(0).Rows.Count = 0 Then
                    DaoAuditoria.InsertarSitioCondebilidad(Left(Request("id"), 6), CInt(Request("idEstudio")), CInt(dr2("idSitioDebilidad")))
                End If
            Next
            'Elimina las amenazas que ya no se van a evaluar
            DaoAuditoria.EliminarAmenazasqueyanosedebenEvaluarPruebasCumplimento(Left(Request("id"), 6), CInt(Request("idEstudio")))

            'Elimina los hallazgos de las amenazas que ya no van a ser evaluadas en las pruebas de cumplimento 
            DaoAuditoria.EliminarHallazgosSiunaAmenazayanopasaAPruebasdeCumplimiento(Left(Request("id"), 6), CInt(Request("idEstudio")))

            'Elimina los sitios que ya no van a ser evaluados en las pruebas sustantivas
            DaoAuditoria.EliminarSitiosqueyanopasanaPruebasSustantivas(Left(Request("id"), 6), CInt(Request("idEstudio")))

            'Aseguramiento de eliminar los sitios que son de no auditados
            DaoAuditoria.AsegurarEliminarSitiosqueyanopasanaPruebasSustantivas(Left(Request("id"), 6), CInt(Request("idEstudio")))

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ' Business exceptions are rethrown with their original stack. Any other exception type
            ' is not caught here and propagates as well.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Método que se encarga de eliminar los hallazgos espoara sitios que son de no auditados
    ''' </summary>
    Public Sub EliminarHallazgosSitiosqueYanoExisten()
        ' Filtered only by the six-character stage prefix; the study id is not passed.
        Dim Dao As New audDaoHallazgos
        Dao.EliminarHallazgosdeSitiosqueyanoExisten(Left(Request("id"), 6))
    End Sub
    ''' <summary>
    ''' cargar hallazgo según sitio y amenza
    ''' </summary>
    Private Sub CargarHallazgoAuditoriaporSitioyAmenaza()
        Dim Rt As DataSet
        Dim dao As New audDaoHallazgos
        ' An empty site list leaves SelectedValue empty. This early exit clears both labels and
        ' avoids CInt on an empty string.
        If drpSitio.SelectedValue = "" Then
            lblHallazgoAuditoria.Text = ""
            lblDescribeHallazgo.Text = ""
            Exit Sub
        End If
        ' The selected threat value is passed as a string, the same way as in the re-evaluation
        ' loop.
        Rt = dao.ConsultarHallazgosporSitioyAmenaza(CInt(drpSitio.SelectedValue), CInt(Request("idEstudio")), Left(Request("id"), 6), drpAmenaza.SelectedValue)

        If Rt.Tables(0).Rows.Count > 0 Then
            lblHallazgoAuditoria.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblHallazgo")), New Object() {})
            ' When several findings match, only the first row's description is shown.
            lblDescribeHallazgo.Text = CStr(Rt.Tables(0).Rows(0)("descripcionHallazgo"))
        Else
            lblHallazgoAuditoria.Text = ""
            lblDescribeHallazgo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Cargar los sitios
    ''' </summary>
    Private Sub Cargarsitio()
        ' Fills the site drop-down using the same profile-based filter as ValidarEstados, then
        ' chains to the threat load. Selecting a site therefore always refreshes the threats.
        Dim daositio As New DaoSitio
        Dim ds As DataSet
        Dim dsPerf As DataSet
        Dim dao As New DaoUsuario
        dsPerf = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
        'Seleccionar si el usuario logueado es un usuario auditado o uno interno puede revisar los check list de todos los sitios para cargar el menú lateral
        If dsPerf.Tables(0).Rows(0)("idPerfil") = 17 Then
            ds = daositio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            ds = daositio.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "")
        End If

        ' Text shows the site name, and the value is the selected-site id used by every later
        ' query.
        drpSitio.DataSource = ds.Tables(0)
        drpSitio.DataTextField = "nombresitio"
        drpSitio.DataValueField = "idSitioSeleccionado"
        drpSitio.DataBind()
        ' Must follow DataBind so that CargarAmenazas reads the first site's value as the new
        ' selection.
        Me.CargarAmenazas()
    End Sub

    ''' <summary>
    ''' Cargar las amenazas
    ''' </summary>
    Private Sub CargarAmenazas()
        Dim DaoAuditoria As New audDaoEvaluacionCumplimiento
        Dim dsAmenazas As DataSet
        ' Threats are limited to the currently selected site. With no site selected, the empty
        ' value is passed straight through.
        dsAmenazas = DaoAuditoria.AmenazasporSitio(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "", drpSitio.SelectedValue)
        drpAmenaza.DataSource = dsAmenazas.Tables(0)
        drpAmenaza.DataTextField = "descripcionLista"
        drpAmenaza.DataValueField = "idEstudioAmenaza"
        drpAmenaza.DataBind()
    End Sub

    ''' <summary>
    ''' Carga los controles visibles del sitio amenaza seleccionados
    ''' </summary>
    Public Sub CargarControl()
        Dim DaoAuditoria As New audDaoEvaluacionCumplimiento
        Dim dsChek As DataSet

        ' Uses the same verified-controls query whose row count and answer sum produce the score.
        ' The grid therefore shows exactly the controls that were counted.
        dsChek = DaoAuditoria.ControlesporSitioyAmenazaVerificados(CInt(Request("idEstudio")), Left(Request("id"), 6), "", drpSitio.SelectedValue, drpAmenaza.SelectedValue)
        Me.gvControlesRespuesta.DataSource = dsChek
        Me.gvControlesRespuesta.DataBind()
        Me.gvControlesRespuesta.Visible = True

    End Sub
    ''' <summary>
    ''' cargar los resultados de la evaluación
    ''' </summary>
    Public Sub CargarResultadosEvaluacion()
        Dim DaoAuditoria As New audDaoEvaluacionCumplimiento
        Dim dsRta As DataSet
        ' Reads back the evaluation rows saved by EvaluaryGenerarHallazgos for the selected site
        ' and threat.
        dsRta = DaoAuditoria.ConsultarEvaluacionPorSitioyamenaza(drpSitio.SelectedValue, drpAmenaza.SelectedValue, Left(Request("id"), 6), "")
        Me.gvResultadosEvaluacion.DataSource = dsRta
        Me.gvResultadosEvaluacion.DataBind()
        Me.gvResultadosEvaluacion.Visible = True
    End Sub

    ''' <summary>
    ''' A site change refreshes the threat list first, because the controls, results and finding all
    ''' depend on the newly selected threat.
    ''' </summary>
    Protected Sub drpSitio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSitio.SelectedIndexChanged
        Me.CargarAmenazas()
        Me.CargarControl()
        Me.CargarResultadosEvaluacion()
        Me.CargarHallazgoAuditoriaporSitioyAmenaza()
    End Sub

    ''' <summary>
    ''' A threat change keeps the site and its threat list, and reloads only the three views that
    ''' depend on the threat.
    ''' </summary>
    Protected Sub drpAmenaza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpAmenaza.SelectedIndexChanged
        Me.CargarControl()
        Me.CargarResultadosEvaluacion()
        Me.CargarHallazgoAuditoriaporSitioyAmenaza()
    End Sub
    ''' <summary>
    ''' Cambiar colores grid view
    ''' </summary>
    Protected Sub gvResultadosEvaluacion_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvResultadosEvaluacion.RowDataBound
        ' Header and footer rows are skipped, since only data rows carry the hidden colour labels.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblRangoPe As Label = CType(e.Row.FindControl("lblColorPE"), Label)
            Dim lblRangoRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)

            ' The hidden label text picks the background of the fourth cell: red, yellow or orange
            ' with black text, or green with white text. Any other value leaves the cell unstyled.
            Select Case lblRangoPe.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White
            End Select

            ' The same mapping applies to the sixth cell, driven by the second hidden label.
            Select Case lblRangoRR.Text
                Case "rojo"
                    e.Row.Cells(5).BackColor = Drawing.Color.Red
                    e.Row.Cells(5).ForeColor = Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(5).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(5).ForeColor = Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(5).BackColor = Drawing.Color.Orange
                    e.Row.Cells(5).ForeColor = Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(5).BackColor = Drawing.Color.Green
                    e.Row.Cells(5).ForeColor = Drawing.Color.White

            End Select

        End If

    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Only values "2" and "3" redirect. Any other selection makes the click do nothing.
        Select Case drpReportes.SelectedValue
            'Evaluación por sitio y amenaza
            Case CStr(2)

                ' Forwards the company, study, user and full "id" parameters, not the
                ' six-character prefix, so the report can derive the same stage.
                Response.Redirect("~/Reportes/audEtapa6/EvaluacionCumplimientoControles.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
            Case CStr(3)
                Response.Redirect("~/Reportes/audEtapa6/ListaHallazgosEvaluacion.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        End Select
    End Sub

End Class
