Imports System.Data
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audTrabajo
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa

''' <summary>
''' Records an audit study's estimated start date, end date and estimated hours. On the first
''' request it shows the study and company names and builds the master menu. If no estimate exists
''' yet but the study has a linked work item, it inserts one from planning data and redirects to
''' itself so the new row gets loaded. Each load that is not redirected then runs validarEstados to
''' update the step states and validarPermisos to disable the save buttons. Two calendars fill the
''' date text boxes, and the Aceptar and Modificar buttons both save through CrearHorasEstimadas.
''' </summary>
Public Class DuracionEstimadaAuditoria
    Inherits BasePage

    Dim idUsuario As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The success label is hidden on every load. It shows only on the postback whose button
        ' handler, which runs after Load, calls CrearHorasEstimadas.
        lblExito.Visible = False

        If Not IsPostBack Then

            obtenerNombreEmpresaAndEstudio(Request("idEstudio"))

            Dim dsHorasEstimadas As DataSet

            Dim daoHorasEstimadasPlaneacion As audDaoDuracionEstimada = New audDaoDuracionEstimada()
            Dim daoHorasEstimadas As audDaoDuracionEstimada
            Dim paginaMaestra = CType(Me.Master, EncabezadoAudap)
            ' The menu and breadcrumb links carry idEmpresa, idUsuario and idEstudio forward in
            ' the query string, so later pages get the same context.
            paginaMaestra.CargarMenu("0404", 8, "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))
            paginaMaestra.RutaPagina("0404010104", "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio"))


            daoHorasEstimadas = New audDaoDuracionEstimada()
            dsHorasEstimadas = daoHorasEstimadas.ConsultarHorasEstimadas(Request("idEmpresa"), Request("idEstudio"))

            ' With no estimate row, the study's work item decides whether a planning-based
            ' estimate is created automatically.
            If dsHorasEstimadas.Tables(0).Rows.Count = 0 Then
                Dim daoEstudios As DaoAuditoriaEstudio = New DaoAuditoriaEstudio
                Dim dsAuditoriaEstudio As DataSet = daoEstudios.ConsultarAuditoriaEstudio(Request("idEmpresa"), Request("idEstudio"), "", "")

                If dsAuditoriaEstudio.Tables(0).Rows.Count > 0 Then
                    Dim idTrabajo As String = ""
                    ' A null idTrabajo leaves the string empty, so no estimate is inserted and the
                    ' page shows an empty form with Aceptar enabled.
                    If Not IsDBNull(dsAuditoriaEstudio.Tables(0).Rows(0)("idTrabajo")) Then
                        idTrabajo = dsAuditoriaEstudio.Tables(0).Rows(0)("idTrabajo")
                    End If

                    If idTrabajo <> "" Then
                        daoHorasEstimadasPlaneacion.InsertarDuracionEstimadaDePlaneacion(Request("idEstudio"))
                        validarEstados()
                        ' The redirect is a fresh GET, not a postback. On that request
                        ' ConsultarHorasEstimadas finds the inserted row and CargarHorasEstimadas
                        ' fills the form.
                        Response.Redirect("DuracionEstimadaAuditoria.aspx?IdEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
                    End If
                End If
            End If

            CargarHorasEstimadas(Request("idEmpresa"), Request("idEstudio"))
            ' Hides the end-date calendar button until a start date has been loaded.
            ValidarSeleccionFechainicial()
        End If
        ' Runs on postbacks as well, so step states and button permissions are re-evaluated after
        ' every request.
        validarEstados()
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Reads only the first profile row for the session user in this company. No row sends the user
    ''' to SinPermisos. Otherwise both save buttons are disabled for the listed profiles (including
    ''' 17) or when EstadoE5 is "T". Because Or does not short-circuit, dsEstado must have a first
    ''' row even when the profile alone already decides.
    ''' </summary>
    Public Sub validarPermisos()
        Dim daoEstado As New audDaoCierreEtapas()
        Dim dsEstado As DataSet = daoEstado.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim dsPerfiles As DataSet
        Dim daoPerfil As DaoUsuario = New DaoUsuario()
        ' Requires the session object under WebCambios.DATOS_SESION to be a Sesion instance; the
        ' cast fails otherwise.
        dsPerfiles = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("IdEmpresa"), 0)
        If dsPerfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
            Or dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
            Or dsPerfiles.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor _
            Or dsPerfiles.Tables(0).Rows(0)("idPerfil") = 17 _
            Or dsEstado.Tables(0).Rows(0)("EstadoE5") = "T" _
            Then
            btnAceptar.Enabled = False
            btnModificar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Picks which range of steps to mark "T". With an estimate row and maximo below Request("id"),
    ''' steps 0404010101 to 0404010105 are marked. With no estimate row, the range stops at
    ''' 0404010104. In either case the menu is rebuilt so it shows the new states. With an estimate
    ''' row and maximo not below id, nothing changes.
    ''' </summary>
    Sub validarEstados()
        'AQUI SE REALIZA EL CAMBIO DE ESTADOS EN DICHA TABLA sbd_SGR_EstadosPaso, y si estos cambian, se actualiza en la tabla que almacena los pasos por lo que se del estudio
        Dim daoSiteMap As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao()
        Dim strDesarrolloPaso As String
        Dim daoEstadosPasos As New audDaoEstadosEtapas
        Dim dstAuditorias As DataSet

        Dim daoHorasEstimadasPlaneacion As audDaoDuracionEstimada = New audDaoDuracionEstimada()
        Dim dsHorasEstimadasPlaneacion As DataSet
        'SE CARGAN LAS FECHAS ESTIMADAS DE INICIO Y FIN
        dsHorasEstimadasPlaneacion = daoHorasEstimadasPlaneacion.ConsultarHorasEstimadas(Request("idEmpresa"), Request("idEstudio"))

        'SE CONSULTA EL MAXIMO PASO que puede estar terminado, a partir de este se van a determinar los TODOS LOS QUE PUEDEN ESTAR LISTOS, SIN EMBARGO ESTE SE COMPORTA DIFERENTE
        dstAuditorias = daoEstadosPasos.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Assumes the maximum-step query returns at least one row. The maximo value is compared
        ' with the trimmed id from the query string.
        If dstAuditorias.Tables(0).Rows(0)("maximo") < Trim(Request("id")) And dsHorasEstimadasPlaneacion.Tables(0).Rows.Count > 0 Then
            daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010105")
            strDesarrolloPaso = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" + (Request("idUsuario"))
            Dim paginaMaestra = CType(Me.Master, EncabezadoAudap)
            paginaMaestra.CargarMenu("0404", 8, strDesarrolloPaso, Request("idEstudio"), Request("idEmpresa"))
        ElseIf dsHorasEstimadasPlaneacion.Tables(0).Rows.Count = 0 Then
            daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010104")
            strDesarrolloPaso = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" + (Request("idUsuario"))
            Dim paginaMaestra = CType(Me.Master, EncabezadoAudap)
            paginaMaestra.CargarMenu("0404", 8, strDesarrolloPaso, Request("idEstudio"), Request("idEmpresa"))
        End If
    End Sub

    Private Sub ValidarSeleccionFechainicial()

        If txtFechaInicial.Text = "" Then
            btnCalendariofinal.Visible = False
        Else
            btnCalendariofinal.Visible = True
        End If

    End Sub

    '<summary>
    'Método encargado de obtener el nombre de la empresa y del estudio con base en el idEstudio
    '</summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim objLNSistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno
        objLNSistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim daoEmpresa As New DaoEmpresa()
        Dim numEmpresaEjemplo As Integer
        Dim dsDatosEstudio As DsEstudio


        dsDatosEstudio = objLNSistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudio.tblEstudio(0).nombreEstudio
        numEmpresaEjemplo = daoEmpresa.EmpresaEjemplo(Request("idEstudio"))
        If numEmpresaEjemplo > 0 Then
            lblNombreEmpresa.Text = dsDatosEstudio.tblEstudio(0).nombreEmpresa + "-" + String.Format(Me.GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = dsDatosEstudio.tblEstudio(0).nombreEmpresa
        End If

    End Sub


    ''' <summary>
    ''' Opening the start calendar always hides the end calendar, so at most one calendar is open. A
    ''' second click closes both.
    ''' </summary>
    Protected Sub btnCalendarioinicial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendarioinicial.Click
        If Calendarinicial.Visible Then
            Calendarfinal.Visible = False
            Calendarinicial.Visible = False

        Else
            Calendarfinal.Visible = False
            Calendarinicial.Visible = True

        End If
        ValidarSeleccionFechainicial()
    End Sub

    Protected Sub Calendarinicial_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Calendarinicial.SelectionChanged
        ' SelectedDate is written as text in the current culture's format. The button handlers
        ' later convert that text back to Date.
        txtFechaInicial.Text = Calendarinicial.SelectedDate
        Calendarinicial.Visible = False
        ValidarSeleccionFechainicial()
    End Sub

    Protected Sub Calendarfinal_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Calendarfinal.SelectionChanged
        txtFechaFinal.Text = Calendarfinal.SelectedDate
        Calendarfinal.Visible = False
    End Sub

    ''' <summary>
    ''' Works like the start-calendar toggle but keeps the start calendar closed. This button only
    ''' appears once a start date is present.
    ''' </summary>
    Protected Sub btnCalendariofinal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendariofinal.Click
        If Calendarfinal.Visible Then
            Calendarfinal.Visible = False
            Calendarinicial.Visible = False
        Else
            Calendarfinal.Visible = True
            Calendarinicial.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' When a saved estimate exists, its first row fills the three text boxes, and Aceptar is
    ''' hidden and disabled while Modificar is shown. Otherwise it is the reverse. validarPermisos
    ''' runs later in Page_Load and can still disable both buttons.
    ''' </summary>
    Private Sub CargarHorasEstimadas(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)

        Dim dsHoras As DataSet
        Dim objLNhoras As audDaoDuracionEstimada = New audDaoDuracionEstimada()
        dsHoras = objLNhoras.ConsultarHorasEstimadas(idEmpresa, idEstudio)

        If dsHoras.Tables(0).Rows.Count > 0 Then
            txtFechaInicial.Text = dsHoras.Tables(0).Rows(0)("fechaInicial")
            txtFechaFinal.Text = dsHoras.Tables(0).Rows(0)("fechaFinal")
            txtHoras.Text = dsHoras.Tables(0).Rows(0)("horasEstimadas")
            btnAceptar.Enabled = False
            btnAceptar.Visible = False
            btnModificar.Visible = True
        Else
            btnAceptar.Enabled = True
            btnAceptar.Visible = True
            btnModificar.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Shared by create and modify. A -1 result from InsertarDuracionEstimada returns silently,
    ''' with no success message and no step-state update.
    ''' </summary>
    Private Sub CrearHorasEstimadas(ByVal fechaInicial As Date, ByVal fechaFinal As Date, _
                                ByVal horasEstimadas As String, ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim objaudDaoDuracionEstimada As audDaoDuracionEstimada = New audDaoDuracionEstimada()
        If objaudDaoDuracionEstimada.InsertarDuracionEstimada(fechaInicial, fechaFinal, horasEstimadas, idEmpresa, idEstudio) = -1 Then Return

        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))

        lblExito.Visible = True
        validarEstados()
    End Sub

    'Método que crea las una duracion estimada para la auditoria 
    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        ' Converting the text to Date throws if the box is empty or the text cannot be parsed.
        Dim fechaInicial As Date = txtFechaInicial.Text
        Dim fechaFinal As Date = txtFechaFinal.Text
        Dim horasEstimadas As String = txtHoras.Text
        Dim objaudDaoDuracionEstimada As audDaoDuracionEstimada = New audDaoDuracionEstimada()
        ' Saves only when the start is not after the end; equal dates are accepted. A start after
        ' the end is ignored without any message.
        If Date.Compare(fechaInicial, fechaFinal) <= 0 Then

            CrearHorasEstimadas(fechaInicial, fechaFinal, horasEstimadas, Request("idEmpresa"), Request("idEstudio"))
        End If

    End Sub

    ''' <summary>
    ''' Shows weekend days in bold red in both calendars; the end calendar's handler below is
    ''' identical.
    ''' </summary>
    Protected Sub Calendarinicial_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendarinicial.DayRender
        Dim myCellStyle As Style = New Style
        myCellStyle.ForeColor = Drawing.Color.Red
        myCellStyle.Font.Bold = True
        If (e.Day.IsWeekend) Then
            e.Cell.ApplyStyle(myCellStyle)
        End If
    End Sub

    Protected Sub Calendarfinal_DayRender(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.DayRenderEventArgs) Handles Calendarfinal.DayRender
        Dim myCellStyle As Style = New Style
        myCellStyle.ForeColor = Drawing.Color.Red
        myCellStyle.Font.Bold = True
        If (e.Day.IsWeekend) Then
            e.Cell.ApplyStyle(myCellStyle)
        End If
    End Sub

    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click

        Dim fechaInicial As Date = txtFechaInicial.Text
        Dim fechaFinal As Date = txtFechaFinal.Text
        Dim horasEstimadas As String = txtHoras.Text
        Dim objaudDaoDuracionEstimada As audDaoDuracionEstimada = New audDaoDuracionEstimada()
        ' Both comparisons mean the start is not after the end, so this accepts exactly what
        ' Aceptar accepts. It then saves through the same InsertarDuracionEstimada call.
        If Date.Compare(fechaInicial, fechaFinal) <= 0 Or Date.Compare(fechaFinal, fechaInicial) >= 0 Then
            CrearHorasEstimadas(fechaInicial, fechaFinal, horasEstimadas, Request("idEmpresa"), Request("idEstudio"))
        End If

    End Sub

End Class
