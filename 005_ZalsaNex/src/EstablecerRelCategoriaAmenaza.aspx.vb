Imports Com.Alvozo.LogicaNegocio
Imports System.Configuration.ConfigurationManager
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Class EstablecerRelCategoriaAmenaza
    Inherits BasePage

    ''' <summary>
    ''' Lets the user link threats of a company to one risk category, either given directly by
    ''' category and company ids in the query string or worked out from a study-category id. The ids
    ''' are kept in hidden labels and copied back into these fields on every request, because the
    ''' fields start at zero for each request. The grid's row command saves a link and redirects
    ''' back to this page with an Exito flag, which makes the load show the success message. Search
    ''' criteria are stored in view state so that paging re-runs the same filter.
    ''' </summary>
    Private idEstudio As Integer
    Private idEmpresa As Integer
    Private idCategoria As Integer
    Private idEstudioCategoria As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            ' Direct entry: the threats and names come from the company and category ids in the
            ' query string.
            If Not IsNothing(Request("IdCategoria")) Then
                LlenarDatosAmenazas(CInt(Request("IdEmpresa")))
                CargarNombreCategoria(CInt(Request("IdCategoria")))
                lblIdEmpresa.Text = Request("IdEmpresa")
                lblIdCategoriaRiesgo.Text = Request("IdCategoria")
            End If

            ' Entry by study-category: the order matters, because each step writes a label that
            ' the next line reads. ConsultarDatos... fills the study and category labels, and
            ' ObteneridEmpresaPorIdEstudio fills the company label. If both query keys are
            ' present, this block runs second and its values overwrite the labels.
            If Not IsNothing(Request("IdEstudioCategoria")) Then
                idEstudioCategoria = CInt(Request("IdEstudioCategoria"))
                lblIdEstudioCategoria.Text = CStr(idEstudioCategoria)
                ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(idEstudioCategoria)
                idEstudio = CInt(lblIdEstudio.Text)
                idCategoria = CInt(lblIdCategoriaRiesgo.Text)
                CargarNombreCategoria(idCategoria)
                ObteneridEmpresaPorIdEstudio(idEstudio)
                idEmpresa = CInt(lblIdEmpresa.Text)
                LlenarDatosAmenazas(idEmpresa)
            End If

            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            ' The mod comparisons are case sensitive, so a value such as "AR" falls to the last
            ' branch, which passes empty menu and path codes.
            If String.IsNullOrEmpty(Request("mod")) Then
                masterPage.CargarMenu("0403", 8, ruta, 0, CInt(Request("idEmpresa")))
                masterPage.RutaPagina("0403020202", ruta)
            ElseIf Request("mod") = "ar" Then
                masterPage.CargarMenu("0404", 6, ruta, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                masterPage.RutaPagina("04040301", ruta)
            ElseIf Request("mod") = "et3" Then
                masterPage.CargarMenu("0404", 6, ruta, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                masterPage.RutaPagina("04040304", ruta)
            Else
                masterPage.CargarMenu("", 6, ruta, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                masterPage.RutaPagina("", ruta)
            End If

            Permisos()
        End If

        ' Runs on postbacks too, so the search and paging handlers get the ids from the labels. An
        ' empty label leaves the field at zero.
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        If Not lblIdCategoriaRiesgo.Text = "" Then
            idCategoria = CInt(lblIdCategoriaRiesgo.Text)
        End If
        If Not lblIdEstudioCategoria.Text = "" Then
            idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
        End If

        ' The query-string lookup ignores case, so the "Exito" key written by the redirect in the
        ' row command matches here. Only the key's presence is checked, not its value.
        If Not IsNothing(Request("exito")) Then
            lblRelacionExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblRelacionExito"), String))
            lblRelacionExito.Visible = CBool("true")
        End If
    End Sub

    ''' <summary>
    ''' Hides the grid's third column (index 2) for the listed profiles of the session user in the
    ''' requested company.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New DaoUsuario
        Dim dsPerfilUsuario As System.Data.DataSet

        dsPerfilUsuario = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("IdEmpresa")), 0)
        ' Rows(0) requires the profile query to return at least one row for this user and company.
        Dim idPerfil As Object = dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")

        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            gvListaAmenaza.Columns(2).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds the company's threats, or hides the grid and shows the localized "does not exist" text
    ''' when there are none.
    ''' </summary>
    Private Sub LlenarDatosAmenazas(ByVal idEmpresa As Integer)
        Dim servConfReg As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsAmenaza As DsAmenaza = servConfReg.ConsultarAmenazas(idEmpresa)

        If dsAmenaza.Tables(0).Rows.Count > 0 Then
            gvListaAmenaza.DataSource = dsAmenaza
            gvListaAmenaza.DataBind()
            gvListaAmenaza.Visible = True
            lblNoAmenaza.Visible = False
        Else
            gvListaAmenaza.Visible = False
            lblNoAmenaza.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            lblNoAmenaza.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the category description and then the company name. The company comes from the
    ''' category's own row, not from the request.
    ''' </summary>
    Private Sub CargarNombreCategoria(ByVal IdCategoriaRiesgo As Integer)
        Dim dsCategoria As DsCategoriaRiesgo
        Dim servConfReg As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        dsCategoria = servConfReg.CargarCategoria(IdCategoriaRiesgo)

        lblDescripcionRiesgo.Text = ":  " & dsCategoria.TblCategoriaRiesgo(0).descripcionCategoria
        CargarNombreEmpresa(dsCategoria.TblCategoriaRiesgo(0).idEmpresa)
    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servConfEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servConfEmpresa.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Writes the study and category ids from the first row of the result into the labels that
    ''' Page_Load reads right after this call.
    ''' </summary>
    Public Sub ConsultarDatosCategoriaAndEstudioPoridEstudioCategoria(ByVal idEstudioCategoria As Integer)
        Dim dsdatosEstudioCategoria As DsRiesgoAmenazaEstudio
        Dim serv As ISistemaGestionRiesgosEtapaDos = _
                CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos), ISistemaGestionRiesgosEtapaDos)
        dsdatosEstudioCategoria = serv.CargarIdentificadoresDeEstudioAndCategoriaRiesgoPoridEstudioCategoria(idEstudioCategoria)
        lblIdEstudio.Text = CStr(dsdatosEstudioCategoria.TblRiesgoAmenazaEstudio(0).idEstudio)
        lblIdCategoriaRiesgo.Text = CStr(dsdatosEstudioCategoria.TblRiesgoAmenazaEstudio(0).idCategoriaRiesgo)
    End Sub

    ''' <summary>
    ''' The grid raises this for every command, but only "ESTABLECER RELACION" saves anything. The
    ''' command argument is the threat id.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAmenaza.RowCommand
        Dim IdAmenaza As Integer
        ' Both labels must already hold numbers, because CInt of an empty string throws.
        Dim IdCategoriaRel As Integer = CInt(lblIdCategoriaRiesgo.Text)
        Dim IdEmpresaAmenaza As Integer = CInt(lblIdEmpresa.Text)

        Dim ds As New DsRiesgoAmenaza
        ds.TblRiesgoAmenaza.AddTblRiesgoAmenazaRow(ds.TblRiesgoAmenaza.NewTblRiesgoAmenazaRow())
        Try
            If e.CommandName = "ESTABLECER RELACION" Then
                IdAmenaza = CInt(e.CommandArgument)

                ' The row is sent with key 0; the service is left to assign the real key.
                ds.TblRiesgoAmenaza(0).idRiesgoAmenaza = 0    ' Clave primaria Autogenerada
                ds.TblRiesgoAmenaza(0).idCategoriaRiesgo = IdCategoriaRel
                ds.TblRiesgoAmenaza(0).idAmenaza = IdAmenaza

                Dim servConReg As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
                servConReg.EstablecerRelacionCategoriaAmenaza(ds)
                Dim exito As Integer = 1 'Contendra 1 para confirmar la acción satisfactoria

                Dim modo As String = ""
                If Not String.IsNullOrEmpty(Request("mod")) Then
                    modo = "&mod=" & Request("mod")
                End If

                ' A non-empty study label means the page was opened by study-category, so it
                ' redirects with IdEstudioCategoria. Response.Redirect ends the response, so the
                ' second redirect runs only in the direct-entry case. For example, study-category
                ' 12, company label 3 and mod "ar" give
                ' "?IdEstudioCategoria=12&Exito=1&idEmpresa=3&idUsuario=…&idEstudio=…&mod=ar".
                If Not lblIdEstudio.Text = "" Then
                    IdEmpresaAmenaza = CInt(lblIdEmpresa.Text)
                    idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
                    Response.Redirect("EstablecerRelCategoriaAmenaza.aspx?IdEstudioCategoria=" & idEstudioCategoria & "&Exito=" & exito _
                                        & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") _
                                        & "&idEstudio=" & Request("idEstudio") & modo)
                End If
                IdEmpresaAmenaza = CInt(Request("IdEmpresa"))
                Response.Redirect("EstablecerRelCategoriaAmenaza.aspx?IdCategoria=" & IdCategoriaRel & "&IdEmpresa=" & IdEmpresaAmenaza _
                                    & "&Exito=" & exito & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & modo)
            End If
        Catch eLN As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(eLN)
            lblRelacionExito.Visible = False
        End Try
    End Sub

    Private Sub ObteneridEmpresaPorIdEstudio(ByVal idEstudio As Integer)
        Dim DatosEstudio As DsEstudio
        Dim serv As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        DatosEstudio = serv.CargarEstudio(idEstudio)
        lblIdEmpresa.Text = CStr(DatosEstudio.TblEstudio(0).idEmpresa)
    End Sub

    ' Método para el manejo del evento paginacion del mantenimiento de amenazas organizacionales
    Protected Sub gvListaAmenaza_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaAmenaza.PageIndexChanging
        ' Repeats the last search from btnBuscar so that the new page belongs to the same filtered
        ' list. With no stored criterion, or a code that does not parse, it pages through all of
        ' the company's threats.
        Dim servConReg As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsAmenazas As DsAmenaza
        Dim criterio As String = CStr(ViewState("Criterio"))
        Dim textoCriterio As String = CStr(ViewState("TextoCriterio"))
        Dim idBuscado As Integer
        If criterio = "codigo" AndAlso Integer.TryParse(textoCriterio, idBuscado) Then
            dsAmenazas = servConReg.BuscarAmenazaPorIdentificador(idBuscado, idEmpresa)
        ElseIf criterio = "descripcion" Then
            dsAmenazas = servConReg.BuscarAmenazaPorDescripcion(idEmpresa, textoCriterio)
        Else
            dsAmenazas = servConReg.ConsultarAmenazas(idEmpresa)
        End If

        ' The page index must be set before DataBind so the grid renders the requested page of the
        ' fresh data source.
        gvListaAmenaza.PageIndex = e.NewPageIndex
        gvListaAmenaza.DataSource = dsAmenazas
        gvListaAmenaza.DataBind()
    End Sub

    ''' <summary>
    ''' Filters the company's threats by numeric code or by description text. It uses the idEmpresa
    ''' restored from the label in Page_Load.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Dim servConReg As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)
        Dim dsAmenaza As DsAmenaza
        ' The criterion is stored before it is validated. A code such as "abc" is still saved, and
        ' paging then shows the full list.
        ViewState("Criterio") = rblCriterio.SelectedValue
        ViewState("TextoCriterio") = txtCriterio.Text

        ' A code that does not parse hides the grid and shows the validation message without
        ' calling the service. If neither option is selected, nothing changes.
        If (rblCriterio.SelectedValue = "codigo") Then
            Dim identificador As Integer
            If (Integer.TryParse(txtCriterio.Text, identificador)) Then
                identificador = CInt(txtCriterio.Text)
                dsAmenaza = servConReg.BuscarAmenazaPorIdentificador(identificador, idEmpresa)

                If dsAmenaza.Tables(0).Rows.Count > 0 Then
                    gvListaAmenaza.DataSource = dsAmenaza
                    gvListaAmenaza.DataBind()
                    gvListaAmenaza.Visible = True
                    lblNoAmenaza.Visible = False
                    lblCodigoNoValido.Visible = False
                Else
                    gvListaAmenaza.Visible = False
                    lblNoAmenaza.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
                    lblNoAmenaza.Visible = True
                End If
            Else
                lblCodigoNoValido.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"), String))
                lblCodigoNoValido.Visible = True
                gvListaAmenaza.Visible = False
            End If
        ElseIf rblCriterio.SelectedValue = "descripcion" Then
            ' The description text goes to the service as typed, including an empty string.
            Dim descripcion As String = txtCriterio.Text
            dsAmenaza = servConReg.BuscarAmenazaPorDescripcion(idEmpresa, descripcion)

            If dsAmenaza.Tables(0).Rows.Count > 0 Then
                gvListaAmenaza.DataSource = dsAmenaza
                gvListaAmenaza.DataBind()
                gvListaAmenaza.Visible = True
                lblNoAmenaza.Visible = False
                lblCodigoNoValido.Visible = False
            Else
                gvListaAmenaza.Visible = False
                lblCodigoNoValido.Visible = False
                lblNoAmenaza.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
                lblNoAmenaza.Visible = True
                lblCodigoNoValido.Visible = False
            End If
        End If
    End Sub

End Class
