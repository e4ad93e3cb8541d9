Imports IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria
Imports IaudConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web

''' <summary>
''' Page where the user chooses, for one company and fiscal period, which candidate companies in
''' each economic sector will be audited. It saves that choice, updates the planning step state and
''' menu, and enables the report once at least one selected company exists.
''' </summary>
Public Class SeleccionEmpresasPorAuditar
    Inherits BasePage

#Region "Atributos"
    ''' <summary>
    ''' The page object is rebuilt on every request, so Page_Load sets this field again from
    ''' lblIdEmpresa. The sector, paging and save handlers rely on it, and ASP.NET runs Page_Load
    ''' before those control events.
    ''' </summary>
    Dim idEmpresa As Integer

    ''' <summary>
    ''' Query string handed to the master page menu and route. validarEstados rebuilds it in the
    ''' same form when it reloads the menu.
    ''' </summary>
    Dim parametros As String


#End Region


#Region "Metodos"
    ''' <summary>
    ''' On the first request it builds the menu and route, and fills the labels, sector list and
    ''' grid from the query string. On every request, postbacks included, it restores idEmpresa and
    ''' reruns the state, permission and completeness checks in that order.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not Page.IsPostBack Then


            Dim pagina As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            pagina.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            pagina.RutaPagina("0402010301", parametros)

            ' The value comes straight from the query string, so it is HTML-encoded before being
            ' shown.
            If Not IsNothing(Request("ProgramacionVisita")) Then
                lblProgramacionVisitas.Text = HttpUtility.HtmlEncode(Request("ProgramacionVisita"))
            End If

            ' Without IdEmpresa none of the labels or lists are loaded. PeriodoFiscal is converted
            ' implicitly to Integer by CargarperiodoAnnoFiscal, so a non-numeric value throws an
            ' InvalidCastException.
            If Not IsNothing(Request("IdEmpresa")) Then
                ConsultarSectoresEconomicosAuditados(Request("IdEmpresa"))
                CargarNombreEmpresa(Request("IdEmpresa"))
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                idEmpresa = lblIdEmpresa.Text
            End If
        End If

        ' The label's text is kept in view state across postbacks. This is the only place
        ' idEmpresa gets a value when the request is a postback.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        ' validarEstados runs first because it may change the step state and reload the menu. The
        ' permission check can then redirect, and the report button is set last.
        validarEstados()
        ValidarPermisosSoloLectura()
        ValidarDatosCompletos()
    End Sub


    ''' <summary>
    ''' Turns btnReporte on only when the query returns at least one selected company for this
    ''' company and period. btnGuardar_Click calls it again after each insert or delete so the
    ''' button follows the saved rows.
    ''' </summary>
    Sub ValidarDatosCompletos()
        Dim dtConsulta As DataSet
        Dim validardatosCompletos As New audConfiguracionEmpresa.audDaoEmpresa

        dtConsulta = validardatosCompletos.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idEmpresa"), Request("periodoFiscal"))

        If dtConsulta.Tables(0).Rows.Count = 0 Then
            btnReporte.Enabled = False
        Else
            btnReporte.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Decides whether the user may save. A user with no profile for this company is sent to the
    ''' no-permission page. The save button is disabled for three of the profiles, or once the plan
    ''' is marked finished.
    ''' </summary>
    Sub ValidarPermisosSoloLectura()
        Dim dtConsultaPlaneacion As DataSet
        Dim dtPerfil As DataSet

        Dim validarLectura As New ConfiguracionEmpresa.DaoUsuario
        dtPerfil = validarLectura.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Nothing)
        Dim validarTerminadoPlan As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        dtConsultaPlaneacion = validarTerminadoPlan.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))


        If dtPerfil.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect(String) ends the response by default, so the Rows(0) read below is
            ' not reached when there is no profile row.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        If dtPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dtPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnGuardar.Enabled = False
        End If

        If dtConsultaPlaneacion.Tables(0).Rows.Count > 0 Then
            ' The flag is compared both with 1 and with True, so it matches whether the column
            ' comes back as a number or as a boolean.
            If dtConsultaPlaneacion.Tables(0).Rows(0)("terminado") = 1 Or dtConsultaPlaneacion.Tables(0).Rows(0)("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records planning step progress for this page and refreshes the menu to match. If selected
    ''' companies exist and the highest finished step is below the "id" query value, it passes one
    ''' step code. If none exist, it passes this page's own route code.
    ''' </summary>
    Sub validarEstados()


        Dim estados As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dtMaximoPaso As DataSet
        dtMaximoPaso = estados.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))

        Dim servicioEstados As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia

        Dim apruebaProgramacion As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud

        Dim daoEmpresa As New audConfiguracionEmpresa.audDaoEmpresa
        Dim dtempresaExiste As DataSet
        dtempresaExiste = daoEmpresa.ReporteEmpresasAuditadasPorEntidadSeleccionadas(Request("idempresa"), Request("periodoFiscal"))

        ' And does not short-circuit, so the "maximo" row is read even when no companies exist;
        ' the step query must therefore return a row. Example: maximo 3 and id "5" gives 3 < 5, so
        ' the later step code is passed.
        If dtempresaExiste.Tables(0).Rows.Count > 0 And dtMaximoPaso.Tables(0).Rows(0)("maximo") < Request("id") Then

            servicioEstados.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010302")
            ''ocultar y mostrar opciones de menú 
            Dim Pagina2 As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            Pagina2.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If


        ' This check and the one above cannot both pass in one call, since one needs rows and the
        ' other needs none.
        If dtempresaExiste.Tables(0).Rows.Count = 0 Then

            servicioEstados.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010301")
            ''ocultar y mostrar opciones de menú 
            Dim Pagina3 As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            Pagina3.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))

        End If
    End Sub
    ''' <summary>
    ''' Shows the fiscal period as its start and end values joined by a hyphen. It reads the first
    ''' row of the result, so the query must return at least one row for the given year.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria
        servicio = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPeriodoFiscal As New audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim Periodofiscal As DataSet
        Periodofiscal = daoPeriodoFiscal.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = Periodofiscal.Tables(0).Rows(0)("FechaInicio") & "-" & Periodofiscal.Tables(0).Rows(0)("FechaFin")
    End Sub

#Region "Méthodes de consult"
    ''' <summary>
    ''' Takes the name from the first row of TblEmpresa, so the company must exist.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
#End Region

    ''' <summary>
    ''' Fills the sector list, then loads the grid for whichever sector the list selects after
    ''' binding, which is its first item. With no sectors SelectedValue is an empty string, and
    ''' converting it to Integer in LlenarEmpresasAuditadas throws.
    ''' </summary>
    Protected Sub ConsultarSectoresEconomicosAuditados(ByVal idEmpresa As Integer)
        Dim daoSector As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoSectorEconomico
        Dim dsSector As Com.Alvozo.LogicaNegocio.DsSectorEconomico
        dsSector = daoSector.ConsultarSectorPlaneacionExternas(Request("idEmpresa"), Request("periodoFiscal"))

        ' The name column is overwritten in the DataSet before binding so that each item reads
        ' "id-name". For example, sector 7 "Comercio" becomes "7-Comercio", while the value field
        ' stays 7.
        For Each drFila As DataRow In dsSector.Tables(0).Rows
            drFila.Item("nombreSector") = drFila.Item("idSector") & "-" & drFila.Item("nombreSector")
        Next

        drpSectores.DataSource = dsSector
        drpSectores.DataTextField = dsSector.TblSectorEconomico.nombreSectorColumn.ColumnName
        drpSectores.DataValueField = dsSector.TblSectorEconomico.idSectorColumn.ColumnName
        drpSectores.DataBind()

        LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa)
    End Sub

    ''' <summary>
    ''' Binds the candidate companies for one sector. When there are none, it hides the grid and
    ''' shows the "lblNoExiste" resource text in lblExito instead, so the same label serves for both
    ''' the empty message and save results.
    ''' </summary>
    Private Sub LlenarEmpresasAuditadas(ByVal idSector As Integer, ByVal idEmpresa As Integer)
        Dim programacionVisitas As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud
        Dim dsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        dsEmpresa = programacionVisitas.ConsultarEmpresasAuditadasPorEntidadAndSectorPriorizaparprograma(idSector, idEmpresa, Request("periodoFiscal"))

        If dsEmpresa.Tables(0).Rows.Count <= 0 Then
            gvEmpresas.Visible = False
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblExito.Visible = True
            Return
        End If

        gvEmpresas.DataSource = dsEmpresa
        gvEmpresas.DataBind()
        gvEmpresas.Visible = True
        lblExito.Visible = False
    End Sub

    ''' <summary>
    ''' Uses idEmpresa as restored in Page_Load for this postback.
    ''' </summary>
    Protected Sub drpSectores_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drpSectores.SelectedIndexChanged
        LlenarEmpresasAuditadas(drpSectores.SelectedValue, idEmpresa)
    End Sub

    ''' <summary>
    ''' The data source is not kept between requests, so the grid is queried again through the
    ''' service before the new page index is bound.
    ''' </summary>
    Protected Sub gvEmpresas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvEmpresas.PageIndexChanging
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsEmpresa As DsEmpresa = servicio.ConsultarEmpresasAuditadasPorEntidadAndSectorPrioriza(drpSectores.SelectedValue, idEmpresa, Request("periodoFiscal"))
        gvEmpresas.PageIndex = e.NewPageIndex
        gvEmpresas.DataSource = dsEmpresa
        gvEmpresas.DataBind()
    End Sub

    ''' <summary>
    ''' Builds one DsEmpresaAuditoria row for each grid row that is checked or already saved, then
    ''' inserts new selections and deletes unchecked saved ones. GridView.Rows holds only the rows
    ''' of the current page, so other pages are left as they were.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click


        Dim chkSeleccionEmpresa As CheckBox
        Dim contador As Integer = 0
        Dim dsEmpresaAuditadaSel As New DsEmpresaAuditoria

        ' Creamos el servicio para validación
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim idEmpresaSel As Integer
        Dim idEmpre As Label

        'Recorremos las tareas seleccionando los checksBox
        For Each fila As GridViewRow In Me.gvEmpresas.Rows

            If fila.RowType = DataControlRowType.DataRow Then
                chkSeleccionEmpresa = DirectCast(fila.FindControl("ChkSeleccionaEmpresa"), CheckBox)
                idEmpre = DirectCast(fila.FindControl("lblIdEmpresa"), Label)


                ' Rows already saved (lblIdEmpresa not "0") are kept even when unchecked; their
                ' seleccionado = False is what triggers the delete below. An unchecked row with
                ' "0" is skipped entirely, so the delete is never given 0.
                If chkSeleccionEmpresa.Checked = True Or idEmpre.Text <> "0" Then
                    ' contador is the index of the row just added, so the assignments below fill
                    ' it. It must only advance when a row is added.
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria.AddTblEmpresaAuditoriaRow(dsEmpresaAuditadaSel.TblEmpresaAuditoria.NewTblEmpresaAuditoriaRow())
                    If idEmpre.Text <> "0" Then
                        dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).empresaseleccionplan = idEmpre.Text
                    Else
                        dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).empresaseleccionplan = 0
                    End If

                    ' The first grid cell holds the candidate company id, converted implicitly to
                    ' Integer.
                    idEmpresaSel = fila.Cells(0).Text
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).idEmpresaSel = idEmpresaSel
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).idSector = drpSectores.SelectedValue
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).idEmpresa = idEmpresa
                    ''Se asigna para insertar
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).annoFiscal = Request("periodoFiscal")
                    dsEmpresaAuditadaSel.TblEmpresaAuditoria(contador).seleccionado = chkSeleccionEmpresa.Checked

                    contador = contador + 1
                End If
            End If
        Next

        Try
            Dim estados As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
            Dim dtMaximoPaso As DataSet
            dtMaximoPaso = estados.ConsultarMaximopasoTerminadoexternas(Request("periodoFiscal"), Request("idEmpresa"))

            Dim servicioEstados As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
            Dim apruebaProgramacion As New audPlaneacionAuditoria.audDaoTrabajoCandidatoAud

            ' Método que permite insertar
            For Each ConsultaEmpresasPorAuditar As DsEmpresaAuditoria.TblEmpresaAuditoriaRow In dsEmpresaAuditadaSel.TblEmpresaAuditoria.Rows
                ' Three cases. An unsaved row that is checked is inserted. A saved row that is
                ' still checked has nothing to insert and only refreshes state. Any unchecked row
                ' reaching here is a saved one and is deleted by its empresaseleccionplan value;
                ' for example, label "15" unchecked deletes 15.
                If ConsultaEmpresasPorAuditar.empresaseleccionplan = 0 Then
                    If ConsultaEmpresasPorAuditar.seleccionado = True Then
                        apruebaProgramacion.InsertarempresaAuditoriaSeleccionada(ConsultaEmpresasPorAuditar)
                        ' State and report checks rerun after each change, so they reflect the
                        ' rows saved so far.
                        validarEstados()
                        ValidarDatosCompletos()
                    End If
                Else
                    If ConsultaEmpresasPorAuditar.seleccionado = True Then
                        validarEstados()
                        ValidarDatosCompletos()
                    End If

                End If

                If ConsultaEmpresasPorAuditar.seleccionado = False Then
                    servicio.EliminarEmpresaAuditoriaSeleccionada(drpSectores.SelectedValue, Request("PeriodoFiscal"), Request("idEmpresa"), ConsultaEmpresasPorAuditar.empresaseleccionplan)
                    validarEstados()
                    ValidarDatosCompletos()
                End If
            Next

            ' The success text is shown only if every row is processed. An ExceptionLogicaNegocio
            ' replaces it with the encoded error message; any other exception is not caught here.
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True

        Catch ex As ExceptionLogicaNegocio
            btnGuardar.Visible = True
            lblExito.Text = HttpUtility.HtmlEncode(ex.Message)
            lblExito.Visible = True
        End Try


    End Sub

    ''' <summary>
    ''' Pre-checks rows whose lblIdEmpresa is not "0", meaning companies already saved.
    ''' btnGuardar_Click relies on this pairing of checkbox and label to tell inserts from deletes.
    ''' </summary>
    Protected Sub gvEmpresas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvEmpresas.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then


            Dim chkListaEmpresas As CheckBox
            chkListaEmpresas = DirectCast(e.Row.FindControl("ChkSeleccionaEmpresa"), CheckBox)

            Dim idEmpre As Label
            idEmpre = DirectCast(e.Row.FindControl("lblIdEmpresa"), Label)


            If idEmpre.Text <> "0" Then
                chkListaEmpresas.Checked = True
            End If

        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Opens the report with the same company, period and user values this page received.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/EmpresasporAuditarSeleccionadas.aspx?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub
#End Region

End Class
