Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class AsignarOficinaE7
    Inherits BasePage

    ''' <summary>
    ''' On first load only, this copies the company, study and area ids from the query string into
    ''' labels, and later code reads them back from those labels. It then shows the study and
    ''' company names, loads the menu and breadcrumb, shows the area name, fills the office grid and
    ''' sets the Add button's state. The study, company and area labels are parsed with CInt, so
    ''' those query values must be present and numeric.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            If Not IsNothing(Request("IdArea")) Then
                lblIdArea.Text = Request("IdArea")
            End If


            ObtenerNombresDeEstudioYEmpresa(CInt(lblIdEstudio.Text))

            'Mostrar Menu
            Dim masterPage As EncabezadoAudap = Master
            ' The same parameter string goes to both the menu and the breadcrumb, so links from
            ' them keep the company, user and study context.
            Dim parametrosm As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            masterPage.CargarMenu("0404", 6, parametrosm, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            masterPage.RutaPagina("0404070101", parametrosm)

            CargarAreaOrganizacional(CInt(lblIdArea.Text))
            CargarOficinasporArea()
            Permisos()

        End If

    End Sub

    ''' <summary>
    ''' Disables the Add button in three cases: the stage status column EstadoE7 is "T", the user
    ''' has no profile row for this company, or the profile is one of the four listed values. The
    ''' stage query is expected to return at least one row, because only its first row is read.
    ''' </summary>
    Private Sub Permisos()

        'estado proceso
        Dim daoE7 As New audDaoCierreEtapas
        Dim dsE7 As DataSet
        dsE7 = daoE7.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        If dsE7.Tables(0).Rows(0).Item("EstadoE7") = "T" Then

            btnAgregar.Enabled = False

        End If

        'perfil usuario
        Dim objUsuario = New DaoUsuario
        ' The user id comes from the session object, not from the idUsuario query value that is
        ' passed along in links.
        Dim dsp As DataSet = objUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        If dsp.Tables(0).Rows.Count = 0 Then
            btnAgregar.Enabled = False
            Return
        End If
        Dim perfil As Object = dsp.Tables(0).Rows(0).Item("idPerfil")

        If (perfil = Sesion.perfilEnum.Lider_del_equipo) OrElse (perfil = Sesion.perfilEnum.Gestor_de_empresa) OrElse (perfil = 6) OrElse (perfil = 17) Then
            btnAgregar.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Only the first row of the loaded study is used for both the study and the company name.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim dsEst As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEst.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEst.TblEstudio(0).nombreEmpresa
    End Sub

    Private Sub CargarAreaOrganizacional(ByVal idArea As Integer)

        Dim daoArea = New DaoAreaOrganizacional
        Dim dsArea As DsAreaOrganizacional
        dsArea = daoArea.ConsultarAreaOrganizacionalPoridArea(idArea)
        ' The label reads as the localized "lblArea" resource text, then ": ", then the area name
        ' from the first matching area row.
        lblAreasseleccion.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblArea"))) + ": " + dsArea.TblAreaOrganizacional(0).nombreArea

    End Sub

    ''' <summary>
    ''' Loads the area's offices and adds a marker in oficinaSeleccionPruebas before binding. The
    ''' marker is the office's own id if a test-site record exists for this study, the stage (the
    ''' first six characters of the id query value) and the office. Otherwise it is 0. For example,
    ''' office 25 with a record gets 25 and office 31 without one gets 0.
    ''' </summary>
    Public Sub CargarOficinasporArea()

        Dim objDaoSitio As New DaoSitio
        Dim objDaoOficina = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina), Com.Alvozo.AccesoDatos.ConfiguracionEmpresa.IDaoOficina)
        Dim dsOfi As DsOficina = objDaoOficina.ConsultarOficinasPoridArea(CInt(lblIdArea.Text))
        Dim ds As DataSet

        For Each drOficina As DataRow In dsOfi.Tables(0).Rows
            ds = objDaoSitio.ConsultarOficinasDePruebaPoridOficinaEtapa7(lblIdEstudio.Text, Left(Request("id"), 6), CStr(drOficina("idOficina")))
            If ds.Tables(0).Rows.Count > 0 Then
                drOficina("oficinaSeleccionPruebas") = drOficina("idOficina")
            Else
                drOficina("oficinaSeleccionPruebas") = 0
            End If
        Next

        ' When there are no offices, only the message is shown; the grid's visibility is left as
        ' it was.
        If dsOfi.Tables(0).Rows.Count > 0 Then
            gvListaOficinasporArea.DataSource = dsOfi.Tables(0)
            gvListaOficinasporArea.DataBind()
            gvListaOficinasporArea.Visible = True
            lblNoOficinas.Visible = False
        Else
            lblNoOficinas.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "lblNoOficina")))
            lblNoOficinas.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The hidden label holds the marker set in CargarOficinasporArea, so any value other than "0"
    ''' pre-checks the box. This lets the Add handler compare the checkbox's new state with its
    ''' original state.
    ''' </summary>
    Protected Sub gvListaOficinasporArea_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaOficinasporArea.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chk As CheckBox = CType(e.Row.FindControl("ChkSeleccionarOficinas"), CheckBox)
            Dim lbltienePrueba As Label = CType(e.Row.FindControl("lblTieneoficinaPrueba"), Label)
            If lbltienePrueba.Text <> "0" Then
                chk.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares each row's checkbox with its original marker. A newly checked office is queued as a
    ''' new site, and a newly unchecked office has its stored sites removed. Rows whose state did
    ''' not change are left alone. Deletions run straight away inside the loop, while inserts run
    ''' afterwards.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim dsSitios As New DsSitio
        Dim objDaoSitio As New DaoSitio
        Dim dsSitiosCheck As New DsSitiosCheckList
        ' One check-list row is reused for every insert and delete call; its idSitio is
        ' overwritten before each call.
        dsSitiosCheck.TblSitiosCheckList.AddTblSitiosCheckListRow(dsSitiosCheck.TblSitiosCheckList.NewTblSitiosCheckListRow)
        Dim objDaoEstudioArea As New DaoEstudioArea
        Dim filas As Integer = 0

        For Each row As GridViewRow In gvListaOficinasporArea.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = CType(row.FindControl("ChkSeleccionarOficinas"), CheckBox)
                Dim lbltienePrueba As Label = CType(row.FindControl("lblTieneoficinaPrueba"), Label)
                Dim lblarea As Label = CType(row.FindControl("lblAreadeoficina"), Label)
                ' Grid cells 0 and 2 must hold numeric office and zone ids.
                Dim idOficina As Integer = CInt(row.Cells(0).Text)
                Dim idZona As Integer = CInt(row.Cells(2).Text)

                ' This query runs for every row, and its first result supplies idEstudioArea when
                ' a site is queued.
                Dim dsEstuArea As DsEstudioArea = objDaoEstudioArea.ConsultarAreasPorIdEstudio(CInt(Request("idEstudio")), lblarea.Text)

                If chk.Checked = True Then
                    If lbltienePrueba.Text = "0" Then
                        ' filas is the index of the row just added, so tblSitio(filas) addresses
                        ' it. For example, two newly checked offices fill rows 0 and 1, and filas
                        ' ends at 2.
                        dsSitios.tblSitio.AddtblSitioRow(dsSitios.tblSitio.NewtblSitioRow)
                        dsSitios.tblSitio(filas).idArea = CInt(lblarea.Text)
                        dsSitios.tblSitio(filas).idEstudio = CInt(lblIdEstudio.Text)
                        dsSitios.tblSitio(filas).idEstudioArea = dsEstuArea.TblEstudioArea(0).idEstudioArea
                        dsSitios.tblSitio(filas).idOficina = idOficina
                        dsSitios.tblSitio(filas).idZona = idZona
                        dsSitios.tblSitio(filas).idEtapa = Left(Request("id"), 6)
                        filas = filas + 1

                    End If

                ElseIf chk.Checked = False Then
                    If lbltienePrueba.Text <> "0" Then
                        ' Looks up the sites for this study, stage "040407", area and office, with
                        ' an empty string as the fourth filter.
                        Dim ds As DataSet = objDaoSitio.ConsultarSitioAreaZonaOficina(CInt(lblIdEstudio.Text), "040407", CInt(lblarea.Text), "", CStr(idOficina))
                        For Each rowd As DataRow In ds.Tables(0).Rows
                            ' Sites that have an idSitioDebilidad are kept. Only sites without one
                            ' are deleted, together with their check-list entry.
                            If IsDBNull(rowd("idSitioDebilidad")) = True Then
                                objDaoSitio.EliminaSitio(CInt(rowd("idSitio")))
                                dsSitiosCheck.TblSitiosCheckList.Rows(0)("idSitio") = rowd("idSitio")
                                objDaoSitio.EliminarSitioSeleccionado(dsSitiosCheck.TblSitiosCheckList.Rows(0))
                            End If
                        Next
                    End If
                End If
            End If
        Next

        ' Only the inserts, the status update and the redirect are covered by this Try. Deletions
        ' done above are not undone if an ExceptionLogicaNegocio occurs here; its message is shown
        ' in lblNoOficinas instead.
        Try
            Dim idSitio As Long = 0
            For Each drSitio As DsSitio.tblSitioRow In dsSitios.tblSitio.Rows
                ' AgregaSitio returns the new site id, which is put into the shared check-list row
                ' before that row is saved.
                idSitio = objDaoSitio.AgregaSitio(drSitio)
                dsSitiosCheck.TblSitiosCheckList.Rows(0)("idSitio") = idSitio
                objDaoSitio.AgregaSitioSeleccionado(dsSitiosCheck.TblSitiosCheckList.Rows(0))
            Next

            'cambio estados
            Dim daoSiteMap As New SiteMapDao
            ' Status "T" is written only after every queued site has been inserted, and then the
            ' user moves to the test-site page with the same context values.
            daoSiteMap.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070101", "0404070101")

            Response.Redirect("SitioPruebaE7.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idArea=" & Request("idArea"))

        Catch ex As ExceptionLogicaNegocio
            lblNoOficinas.Text = ex.Message
            lblNoOficinas.Visible = True


        End Try
    End Sub

    ''' <summary>
    ''' Opens office maintenance with the current context plus modulo=AR. The area id comes from the
    ''' label, not from the request.
    ''' </summary>
    Protected Sub btnMantenimientoOficinas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoOficinas.Click
        Response.Redirect("~/Configuracion/ListarOficinas.aspx?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idArea=" & Me.lblIdArea.Text & "&modulo=AR")
    End Sub

End Class
