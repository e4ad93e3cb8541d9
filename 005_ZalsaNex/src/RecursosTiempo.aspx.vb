Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Data

''' <summary>
''' Lets a user split an audit study's estimated hours across its stages by percentage and save
''' them. On first load it checks the user's profile, fills the company and study labels, shows the
''' estimated hours and binds the stage grid, first seeding stage rows when none exist. The
''' permission check then locks the grid for view-only profiles or a closed stage. Saving checks
''' each row and turns each percentage into hours from the required-hours box. It requires the
''' percentages to total exactly 100, stores each row and may mark the study's progress states as
''' done. Company, study and user ids are read from the request on each call, so every link the page
''' builds passes them on.
''' </summary>
Public Class RecursosTiempo
    Inherits System.Web.UI.Page

#Region "VariablesGlobales"
    ''' <summary>
    ''' Set from the request only on first load. obtenerNombreEmpresaAndEstudio reads it, so it must
    ''' be assigned before that call; on postbacks a new page instance leaves it at zero.
    ''' </summary>
    Dim idEmpresa As Integer

    ''' <summary>
    ''' Assigned on first load after the name lookup but before LlenarDatosEtapas, whose queries
    ''' read this field.
    ''' </summary>
    Dim idEstudio As Integer

#End Region


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            ' This first check runs before the grid is bound, so it can redirect users without a
            ' profile but has no rows to lock yet. The call after LlenarDatosEtapas locks the
            ' bound rows.
            validarPermisos()
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))
            CType(Master, EncabezadoAudap).RutaPagina("0404010201", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
            If (Not IsNothing(Request("IdEmpresa"))) Then
                ' Must be set before obtenerNombreEmpresaAndEstudio, which runs the
                ' example-company check with this field.
                idEmpresa = CInt(Request("IdEmpresa"))
                obtenerNombreEmpresaAndEstudio(CInt(Request("idEstudio")))
            End If
            If (Not IsNothing(Request("IdEstudio"))) Then
                idEstudio = CInt(Request("IdEstudio"))
            End If
            lblIdEstudio.Text = Request("IdEstudio")
            LlenarDatosEtapas(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
            validarPermisos()
            validarEstados()
        Else
            ' Runs again on every postback, before the click handlers, so the lock and the
            ' disabled save button are applied each time.
            validarPermisos()
        End If
    End Sub

    Public Sub validarPermisos()
        Dim objDaoEstado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        ' Stage status of the study: EstadoE5 equal to "T" locks editing below whatever the
        ' profile. A first row is read unconditionally.
        Dim Ds As DataSet = objDaoEstado.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim dsPerfil As DataSet

        Dim objDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        dsPerfil = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)

        'Si el usuario firmado no esta asignado al estudio
        If (dsPerfil.Tables(0).Rows.Count = 0) Then
            ' Response.Redirect with one argument ends the response, so the profile row below is
            ' read only when the user has a profile.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Gestor de empresa, líder del equipo, consultor and profile 17 may only view. The tests
        ' are joined with Or, which evaluates every comparison, so both data sets need a first
        ' row.
        If (dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfil.Tables(0).Rows(0)("idPerfil") = 17 Or Ds.Tables(0).Rows(0)("EstadoE5") = "T") Then
            btnGuardar.Enabled = False
            ' Only data rows carry the percentage textbox; header and footer rows are skipped.
            For Each row As GridViewRow In gvListaRecusosTiempo.Rows
                If (row.RowType = DataControlRowType.DataRow) Then
                    CType(row.FindControl("txtporcentaje"), TextBox).ReadOnly = True
                End If
            Next
        End If
    End Sub
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' Study and company names come from the study service. The example-company check uses the
        ' idEmpresa field rather than a parameter.
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim objDaoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim dsCargarEstudio As DsEstudio
        dsCargarEstudio = servicioEtapaUno.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsCargarEstudio.TblEstudio(0).nombreEstudio
        'Validación de empresa ejemplo
        Dim resultado As Integer = objDaoEmpresa.EmpresaEjemplo(idEmpresa)
        ' A positive count marks an example company, whose name gets "-" and the localized
        ' lblEjemplo text appended.
        If (resultado > 0) Then

            lblNombreEmpresa.Text = dsCargarEstudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))

        Else
            lblNombreEmpresa.Text = dsCargarEstudio.TblEstudio(0).nombreEmpresa
        End If


    End Sub

    ''' <summary>
    ''' Both queries use the idEstudio field, not the idEtudio parameter, so the field must already
    ''' hold the study id. idEmpresa here is the parameter.
    ''' </summary>
    Private Sub LlenarDatosEtapas(ByVal idEmpresa As Integer, ByVal idEtudio As Integer)
        Dim objDaoDuracionEstimada As New audDaoDuracionEstimada
        Dim objDaoRT As audDaoRecursosTiempo
        Dim dt As DataTable = objDaoDuracionEstimada.ConsultarHorasEstimadas(idEmpresa, idEstudio).Tables(0)
        ' The first estimate row supplies the total hours that btnGuardar_Click multiplies by each
        ' percentage.
        txtHorasRequeridas.Text = dt.Rows(0).Item("horasestimadas")
        objDaoRT = New audDaoRecursosTiempo
        Dim tbetapa As DataTable = objDaoRT.ConsultarEtapas(idEmpresa, idEstudio).Tables(0)
        If (tbetapa.Rows.Count > 0) Then
            gvListaRecusosTiempo.DataSource = tbetapa
            gvListaRecusosTiempo.DataBind()
            gvListaRecusosTiempo.Visible = True
            lblNoEtapas.Visible = False
        Else
            ' No stages are stored yet, so they are seeded with the estimated hours and re-queried
            ' so the grid shows the new rows.
            objDaoRT.GuardarEtapasInicialmente(Request("idEmpresa"), Request("idEstudio"), dt.Rows(0).Item("horasestimadas"))
            tbetapa = objDaoRT.ConsultarEtapas(idEmpresa, idEstudio).Tables(0)
            gvListaRecusosTiempo.DataSource = tbetapa
            gvListaRecusosTiempo.DataBind()
            gvListaRecusosTiempo.Visible = True
            lblNoEtapas.Visible = False

        End If
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        ' Value 2 opens the time resources report and 3 its auditor variant, both passing the
        ' company, study and user ids. Any other value leaves the page unchanged.
        Select Case drpReportes.SelectedValue
            Case 2
                Response.Redirect("~/Reportes/audEtapa1/RecursosdeTiempo.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            Case 3
                Response.Redirect("~/Reportes/audEtapa1/RecursosdeTiempoAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

        End Select

    End Sub

    ''' <summary>
    ''' Builds one DsEtapa row per grid row and saves nothing unless every row passes; the first
    ''' invalid row shows its error and exits.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim dsEtapas As New DsEtapa
        Dim dectotal As Decimal
        ' Indexes the tblEtapa row just added. It advances only after a row is filled, so it stays
        ' equal to that row's position.
        Dim contador As Integer = 0
        Dim bandera As Integer = 1
        For Each row As GridViewRow In gvListaRecusosTiempo.Rows
            If (row.RowType = DataControlRowType.DataRow) Then
                Dim lblIdEtapa As Label = CType(row.FindControl("lblIdEtapa"), Label)
                Dim txtporcentaje As TextBox = CType(row.FindControl("txtporcentaje"), TextBox)
                Try
                    If (txtporcentaje.Text <> "") Then
                        dsEtapas.tblEtapa.AddtblEtapaRow(dsEtapas.tblEtapa.NewtblEtapaRow())
                        dsEtapas.tblEtapa(contador).idEmpresa = Request("idEmpresa")
                        dsEtapas.tblEtapa(contador).idEstudio = Request("idEstudio")
                        dsEtapas.tblEtapa(contador).idEtapa = lblIdEtapa.Text
                        ' Zero is accepted only for stage 040408, where it yields zero hours. Any
                        ' other stage at zero reports lblPorcentajeObligatorio.
                        If (CDec(txtporcentaje.Text.Trim()) = 0) Then
                            If (lblIdEtapa.Text = "040408") Then
                                dsEtapas.tblEtapa(contador).porcentaje = CDec(txtporcentaje.Text)
                                Dim horas As Decimal = CDec((CDec(txtHorasRequeridas.Text) * CDec(txtporcentaje.Text)) / 100)
                                dsEtapas.tblEtapa(contador).Horas = horas
                            Else
                                bandera = 0
                                Dim lista As New ExceptionLogicaNegocio
                                Dim objError As New ErrorLogicaNegocio
                                objError.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPorcentajeObligatorio"))
                                lista.agregarError(objError)
                                ucErroresLN.llenarErrores(lista)
                                Throw lista
                            End If
                        Else
                            dsEtapas.tblEtapa(contador).porcentaje = CDec(txtporcentaje.Text)
                            ' Hours = required hours × percentage / 100; e.g. 240 required hours
                            ' at 25 gives 60 hours.
                            Dim horas As Decimal = CDec((CDec(txtHorasRequeridas.Text) * CDec(txtporcentaje.Text)) / 100)
                            dsEtapas.tblEtapa(contador).Horas = horas
                        End If
                        ' Running total checked against 100 after the loop.
                        dectotal += CDec(txtporcentaje.Text)

                    Else
                        ' An empty percentage reports lblImpactoobligatorio.
                        Dim lista As New ExceptionLogicaNegocio
                        Dim objError As New ErrorLogicaNegocio
                        objError.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblImpactoobligatorio"))
                        lista.agregarError(objError)
                        ucErroresLN.llenarErrores(lista)
                        Throw lista
                    End If
                Catch ex As Exception
                    ' Conversion failures, such as non-numeric text in CDec, arrive as other
                    ' exceptions and are wrapped so their message shows in the same error control.
                    ' Business errors already filled it before being thrown.
                    If Not TypeOf ex Is ExceptionLogicaNegocio Then
                        Dim lista As New ExceptionLogicaNegocio
                        Dim objError As New ErrorLogicaNegocio
                        objError.Descripcion = ex.Message
                        lista.agregarError(objError)
                        ucErroresLN.llenarErrores(lista)
                    End If
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try
                contador = contador + 1
            End If
        Next
        Dim objDaoRecursosTiempo As New audDaoRecursosTiempo
        Try
            ' Percentages must sum to exactly 100: 30, 30 and 40 pass, while three rows of 33.3
            ' (99.9) are rejected.
            If (dectotal <> 100 Or bandera = 0) Then
                Dim lista As New ExceptionLogicaNegocio
                Dim objError As New ErrorLogicaNegocio
                objError.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblSumPorcentajeNoValido"))
                lista.agregarError(objError)
                ucErroresLN.llenarErrores(lista)
                Throw lista

            End If
            For Each tblEtapaRow As DsEtapa.tblEtapaRow In dsEtapas.tblEtapa.Rows
                ' Each stage is saved separately. A positive result calls validarEstados, which
                ' can therefore run once per saved row.
                Dim resultado As Integer = objDaoRecursosTiempo.GuardarRecursosTiempo(tblEtapaRow)
                If (resultado > 0) Then
                    validarEstados()
                End If

            Next
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            btnGuardar.Visible = True
            ucErroresLN.Visible = False
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub
    Sub validarEstados()
        Dim objDaoSitemap As New SiteMapDao
        Dim objDaoEstado As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim ds As DataSet = objDaoEstado.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Progress states advance only when the highest finished step is below the step given by
        ' the id request value.
        If (ds.Tables(0).Rows(0)("maximo") < Trim(Request("id"))) Then
            ' Marks the states for codes 0404010101 and 0404010401 as "T", then reloads the menu
            ' and breadcrumb so the master page shows them.
            objDaoSitemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010101", "0404010401")
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), Request("idEstudio"), Request("idEmpresa"))
            CType(Master, EncabezadoAudap).RutaPagina("0404010201", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))
        End If
    End Sub

End Class
