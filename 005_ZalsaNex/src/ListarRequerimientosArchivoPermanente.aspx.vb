#Region "Librerías"

Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
#End Region

''' <summary>
''' Lists the permanent-file requirements of one audit study for one company, lets the user open
''' each requirement's references (view, edit or delete them), and updates the study's step states.
''' Every value comes from the query string (idEmpresa, idEstudio, idUsuario, id) and is passed on
''' in each redirect. Page_Load fills the page only on the first request; ValidarEstados runs on
''' every request, postbacks included. A new page instance serves each request, so the fields are
''' empty on postbacks. Every handler therefore reads db and Tipoestudio again before it uses them.
''' </summary>
Public Class ListarRefReqArchivoPermanente
    Inherits BasePage

#Region "Atributos"

    Private idEmpresaAuditada As Integer
    Private idEmpresaAuditora As Integer
    ''' <summary>
    ''' Database service from LocalizadorAccesoDatos, set again in each handler before it is used.
    ''' </summary>
    Private db As IDataBase
    Private daoEstudio As DaoEstudio = New DaoEstudio()
    ''' <summary>
    ''' Study data set; callers read TblEstudio(0).idTipoEstudio, so the study must return at least
    ''' one row or an index exception follows.
    ''' </summary>
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' Query-string suffix carrying company, study and user, handed to the master page's menu and
    ''' breadcrumb.
    ''' </summary>
    Private parametros As String
#End Region

#Region "Métodos"

    ''' <summary>
    ''' On the first request, LlenarRequerimientosArchivoPermanente also calls ValidarEstados, so
    ''' the state check runs twice: once while binding and once at the end of this method.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            ' Master is cast late-bound to EncabezadoAudap; a page under any other master page
            ' would fail here at run time.
            Dim pagina As EncabezadoAudap = Master
            ' Request keys are looked up case-insensitively, so "IdEmpresa" and "idEmpresa" read
            ' the same value.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            pagina.RutaPagina("0404020102", parametros)
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            CargarNombreEmpresa(CInt(Request("idEmpresa")))
            ' The study type passed here is not used by the callee, which reads the study again
            ' itself.
            LlenarRequerimientosArchivoPermanente(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")))
            ValidarsiExistenToDos()
        End If
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Colours the to-do button red when any supervisor note for this study, company and id has
    ''' trimmed estado "P", and green otherwise, including when the query returns no rows.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim Existentodos As Boolean = False
        Dim objDao As New accesodatosimpl.audEjecutarAuditoria.audDaoNotasauditor

        Dim resultado As DataSet = objDao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        For Each fila As DataRow In resultado.Tables(0).Rows
            If (Trim(fila("estado")) = "P") Then
                Existentodos = True
                ' One pending note is enough, so the scan stops at the first match.
                Exit For
            End If
        Next

        If Existentodos = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Shows the company name from the first row the configuration service returns; an empty result
    ''' would raise an index exception.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa
        empresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa
    End Sub


    ''' <summary>
    ''' Updates the step states from two queries. With no rows from the requirement query and a
    ''' stored maximum step below the current id, the "04040202" state is set to "T". With any rows,
    ''' the "0404020102" state is set to "T" instead. With no rows and a maximum at or above id,
    ''' nothing changes. After either update the menu is rebuilt so it shows the new states.
    ''' </summary>
    Sub ValidarEstados()
        Dim objdaoarchiv As New audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtrequerimientos As DataSet
        Dim dtReq_Referencias As DataSet
        Dim objDaoestados As New accesodatosimpl.audEjecutarAuditoria.audDaoEstadosEtapas

        dtReq_Referencias = objDaoestados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        dtrequerimientos = objdaoarchiv.ConsultarSiTodoslosRequerimientosTienenReferencias(Request("idEstudio"))
        ' The maximo comparison is late-bound, and its kind follows the column's runtime type.
        ' When maximo is numeric, the id text is compared as a number: a maximo of 3 against id
        ' "5" takes this branch. Rows(0) assumes the maximum query always returns a row.
        If dtrequerimientos.Tables(0).Rows.Count = 0 And dtReq_Referencias.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
            Dim Objdao As New SiteMapDao
            Objdao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")

            Dim pagina As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        ElseIf dtrequerimientos.Tables(0).Rows.Count > 0 Then
            Dim Objdao As New SiteMapDao
            Objdao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404020102")
            Dim pagina As EncabezadoAudap = Master
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        End If

    End Sub

    ''' <summary>
    ''' Binds the requirement grid for the study and company. The study type comes from the study
    ''' read again here, not from the IdTipoEstudio argument. ValidarEstados then runs once the grid
    ''' is filled.
    ''' </summary>
    Private Sub LlenarRequerimientosArchivoPermanente(ByVal IdTipoEstudio As Integer, ByVal IdEstudio As Integer)
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)

        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtrequerimientos As DataTable
        ' Binding raises RowDataBound for each row, which fills that row's reference drop-down.
        dtrequerimientos = audDaoarchivo.ConsultarRequerimientosparaReferencias(Tipoestudio.TblEstudio(0).idTipoEstudio, IdEstudio, CInt(Request("idEmpresa"))).Tables(0)
        gvRequerimientosArchivoPermanente.DataSource = dtrequerimientos
        gvRequerimientosArchivoPermanente.DataBind()

        ValidarEstados()

    End Sub


    ''' <summary>
    ''' The grid keeps no data source across postbacks, so paging queries the requirements again.
    ''' The new PageIndex is set before DataBind so the bind shows the requested page.
    ''' </summary>
    Protected Sub gvRequerimientosArchivoPermanente_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvRequerimientosArchivoPermanente.PageIndexChanging
        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtrequerimientos As DataTable

        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)

        dtrequerimientos = audDaoarchivo.ConsultarRequerimientosparaReferencias(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")), CInt(Request("idEmpresa"))).Tables(0)
        gvRequerimientosArchivoPermanente.PageIndex = e.NewPageIndex
        gvRequerimientosArchivoPermanente.DataSource = dtrequerimientos
        gvRequerimientosArchivoPermanente.DataBind()

    End Sub

    ''' <summary>
    ''' Shows the references of one requirement. With no references, the grid is hidden and the
    ''' localized "no references" text is shown. Otherwise the grid is bound and each row's link
    ''' buttons are set by medium. The idTipoEstudio argument is not used; the study is read again.
    ''' </summary>
    Private Sub llenarReferencias(ByVal idRequerimiento As Integer, ByVal idEstudio As Integer, ByVal idTipoEstudio As Integer)
        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtreqarch As DataTable
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
        dtreqarch = audDaoarchivo.ConsultarReferenciasaRequerimientos(Tipoestudio.TblEstudio(0).idTipoEstudio, idEstudio, idRequerimiento, "").Tables(0)
        If dtreqarch.Rows.Count <= 0 Then
            gvReferencias.Visible = False
            lblNoReferencias.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoReferencias"))
            lblNoReferencias.Visible = True
        Else
            lblNoReferencias.Visible = False
            gvReferencias.DataSource = dtreqarch
            gvReferencias.DataBind()
            lblIdRequerimiento.Text = idRequerimiento
            gvReferencias.Visible = True


            ' Grid row i is matched to table row i, which holds while the grid shows the table
            ' from its first row in the same order.
            For Formatref As Integer = 0 To gvReferencias.Rows.Count - 1 Step 1
                ' "Magnetico" references get only the view link; all others get only the edit
                ' link. The delete link is hidden in both cases.
                If (dtreqarch.Rows(Formatref).Item("medio") = "Magnetico") Then
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkVer"), LinkButton).Visible = True
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkEliminar"), LinkButton).Visible = False
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkEditar"), LinkButton).Visible = False
                Else
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkVer"), LinkButton).Visible = False
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkEliminar"), LinkButton).Visible = False
                    CType(gvReferencias.Rows(Formatref).Cells(2).FindControl("lnkEditar"), LinkButton).Visible = True
                End If
            Next


        End If

    End Sub

    ''' <summary>
    ''' Puts "&lt;localized prefix&gt;: &lt;description&gt;" for the requirement into
    ''' lblRequerimiento and stores the id in lblIdRequerimiento. It returns that text, which the
    ''' caller ignores. An unknown id raises an index exception on Rows(0).
    ''' </summary>
    Private Function CargarNombreRequerimiento(ByVal idRequerimiento As Integer)
        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtReqArchiv As DataTable
        dtReqArchiv = audDaoarchivo.ConsultarRequerimientosPorId(idRequerimiento).Tables(0)
        lblRequerimiento.Text = GetGlobalResourceObject("idioma", "lblReqArchPermanente") & ": " & dtReqArchiv.Rows(0).Item("descripcion")
        lblRequerimiento.Visible = True
        lblIdRequerimiento.Text = idRequerimiento
        Return lblRequerimiento.Text
    End Function

    ''' <summary>
    ''' The CommandArgument of both commands is the requirement id. The catch handles only
    ''' ExceptionLogicaNegocio, so other exceptions propagate to the page.
    ''' </summary>
    Protected Sub gvRequerimientosArchivoPermanente_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvRequerimientosArchivoPermanente.RowCommand
        Try
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            If e.CommandName = "AGREGAR" Then
                ' Response.Redirect ends the request by throwing ThreadAbortException, which this
                ' catch does not handle, so the "VER" block is not reached afterwards.
                Response.Redirect("MantRefPapeles.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idRequerimiento=" & e.CommandArgument & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
            End If
            If e.CommandName = "VER" Then

                gvRequerimientosArchivoPermanente.SelectedRowStyle.BackColor = Drawing.Color.Blue
                gvRequerimientosArchivoPermanente.SelectedRowStyle.ForeColor = Drawing.Color.Red

                ' lblIdRequerimiento set here survives in view state, and gvReferencias_RowCommand
                ' needs it on later postbacks.
                llenarReferencias(e.CommandArgument, Request("idEstudio"), Tipoestudio.TblEstudio(0).idTipoEstudio)
                CargarNombreRequerimiento(e.CommandArgument)
                If lblIdRequerimiento.Text = "" Then
                    lblIdRequerimiento.Text = e.CommandArgument
                End If
            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' For each data row, fills the drpReferencia drop-down from the magnetic or the paper
    ''' reference query, chosen by the medium text in cell 2. Cell 0 supplies the requirement id.
    ''' The study is read again on every row event, header and footer included.
    ''' </summary>
    Protected Sub gvRequerimientosArchivoPermanente_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvRequerimientosArchivoPermanente.RowDataBound
        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)

        If e.Row.RowType = DataControlRowType.DataRow Then
            ' Cells(n).Text holds text only for bound-field columns, so these checks depend on the
            ' grid's column layout.
            If e.Row.Cells(2).Text = "Magnetico" Then

                Dim dtrequerimientosMag As DataTable
                dtrequerimientosMag = audDaoarchivo.ConsultarReferenciasaRequerimientosMagnetico(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")), e.Row.Cells(0).Text).Tables(0)
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataSource = dtrequerimientosMag
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataTextField = "referencia"
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataValueField = "idreferencia"
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataBind()
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).Visible = True
            End If

            ' A medium other than "Magnetico" or "Papel" leaves the drop-down unbound.
            If e.Row.Cells(2).Text = "Papel" Then
                Dim dtrequerimientosPap As DataTable
                dtrequerimientosPap = audDaoarchivo.ConsultarReferenciasaRequerimientosPapel(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")), e.Row.Cells(0).Text).Tables(0)
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataSource = dtrequerimientosPap
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataTextField = "referencia"
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataValueField = "idreferencia"
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).DataBind()
                CType(e.Row.Cells(3).FindControl("drpReferencia"), DropDownList).Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the commands of the reference grid. CommandArgument is the reference id, and the
    ''' requirement id comes from lblIdRequerimiento as set by the "VER" command on the requirement
    ''' grid.
    ''' </summary>
    Protected Sub gvReferencias_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvReferencias.RowCommand
        Dim audDaoarchivo As New audEjecutarAuditoria.audDaoArchivoPermanente
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
        Try
            If e.CommandName = "MODIFICAR" Then
                Response.Redirect("MantRefPapeles.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idRequerimiento=" & lblIdRequerimiento.Text & "&texto=Editar" & "&idReferencia=" & e.CommandArgument & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
            End If
            ' Deletion removes the file under ~/RefPapeles named by the reference's "referencia"
            ' column, then the database row, then reloads the list. If Kill throws, for example
            ' for a missing file, the exception is not ExceptionLogicaNegocio. It propagates, and
            ' the database row is kept.
            If e.CommandName = "ELIMINAR" Then
                Dim pathArch As String = Server.MapPath("~/RefPapeles")
                Dim path2 As String
                Dim sResultReferencia As DataTable
                sResultReferencia = audDaoarchivo.ConsultarReferenciasaRequerimientosporId(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")), CInt(lblIdRequerimiento.Text), e.CommandArgument, "").Tables(0)
                path2 = pathArch & "\" & sResultReferencia.Rows(0).Item("referencia")
                FileSystem.Kill(path2)
                audDaoarchivo.EliminarReferenciaReqArchivoPermanenteporId(CInt(lblIdRequerimiento.Text), CInt(Request("idEstudio")), e.CommandArgument)
                Response.Redirect("ListarRefReqArchivoPermanente.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
            End If
            ' Sends the browser straight to the stored file under ~/RefPapeles, using the
            ' "referencia" column as its file name.
            If e.CommandName = "VER" Then

                Dim dtReferencia As DataTable
                dtReferencia = audDaoarchivo.ConsultarReferenciasaRequerimientosporId(Tipoestudio.TblEstudio(0).idTipoEstudio, CInt(Request("idEstudio")), CInt(lblIdRequerimiento.Text), e.CommandArgument, "").Tables(0)

                Response.Redirect("~/RefPapeles/" & dtReferencia.Rows(0).Item("referencia"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Opens the references report for the same company, study, id and user.
    ''' </summary>
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa2/ReferenciasReqArchivoPermanente.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Opens the auditor notes list, where the pending to-dos that turn btnAgregarToDos red are
    ''' kept.
    ''' </summary>
    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
#End Region


End Class
