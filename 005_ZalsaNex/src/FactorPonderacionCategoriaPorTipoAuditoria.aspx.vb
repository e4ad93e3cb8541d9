Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria


''' <summary>
''' Lets the user assign percentage weights to each risk category for every risk factor of one audit
''' type, for the company and fiscal period given in the query string. On the first request it fills
''' the header labels and a grid of factors, and each factor row shows Yes or No depending on
''' whether weights are already stored. The EDITAR row command puts the chosen factor id in
''' lblidFactorRiesgoAsigna, which carries it across postbacks. It then loads the categories with
''' their current weights and switches the multiview to the edit view. Saving checks that every
''' entry is an integer and that the entries add up to 100, stores them, and returns to the factor
''' list. The read-only rules run on every request and can disable Save.
''' </summary>
Public Class FactorPonderacionCategoriaPorTipoAuditoria
    Inherits BasePage

    Dim idEmpresa As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    ''' <summary>
    ''' Query string shared by the master page menu and the breadcrumb, rebuilt on every request.
    ''' </summary>
    Dim parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'recuperar parámetros
        Dim MasterPage As EncabezadoAudap = Master

        ' Only company, fiscal period and user are carried here; the audit type is not part of it,
        ' unlike the report link.
        parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        MasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
        MasterPage.RutaPagina("0402020104", parametros)

        ' Header labels and the factor grid are filled only on the first request and are not
        ' rebound on postbacks.
        If Not IsPostBack Then
            'Verificamos si traemos parámetros que no sean nulos
            If Not IsNothing(Request("IdEmpresa")) Then
                'Sí el parámetro que traemos no es nulo, lo asignamos a los lables del formulario
                lblIdEmpresa.Text = Request("IdEmpresa")
                ' The audit type label is loaded inside this check, so it appears only when
                ' IdEmpresa is present.
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                CargarTipoAuditorias(CInt(Request("IdTipoAuditoria")))
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If
            If Not IsNothing(Request("IdTipoAuditoria")) Then
                lblIdTipoAuditoria.Text = Request("IdTipoAuditoria")
            End If
            'Llenar GridView
            LLenarFactoresRiesgo()
        End If
        ' Runs on postbacks too, so the period label and the enabled state of Save are recomputed
        ' on every request.
        CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
        ValidarPermisosSoloLectura()
    End Sub

    '''<summary>
    ''' Validar permisos de usuario
    ''' </summary>
    ''' <fecha>08/02/2010</fecha>
    '-------------------------------------------------------------------------------------------------------------------
    Sub ValidarPermisosSoloLectura()
        ' Instanciar el DAO
        Dim daoUsuario As New DaoUsuario
        Dim consultarUsuarioPerfiles As System.Data.DataSet

        ' Profiles of the session user within the company in the query string.
        consultarUsuarioPerfiles = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        Dim daoEstadosPlaneacion As New audDaoEstadosPlaneacion()
        Dim tablaEstado As System.Data.DataSet
        tablaEstado = daoEstadosPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' Redirect ends the response, so the Rows(0) reads below are reached only when at least
        ' one profile row exists.
        If consultarUsuarioPerfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Si el perfil es de consulta, solo lectura, no puede enviar a aprobar
        If consultarUsuarioPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or _
            consultarUsuarioPerfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnGuardar.Enabled = False
        End If
        ' The plan state matters only when a row exists; "terminado" is compared to both 1 and
        ' True so a numeric or a boolean column both count as finished.
        If tablaEstado.Tables(0).Rows.Count > 0 Then
            'Si tiene terminado activo, solo puede tener lectura
            If tablaEstado.Tables(0).Rows(0).Item("terminado") = 1 Or _
               tablaEstado.Tables(0).Rows(0).Item("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If

    End Sub

    'Cargar periodo año fiscal
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicioLN As IaudPlaneacionAuditoria
        servicioLN = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnualAuditoria As New audDaoPlanAnualAuditoria
        Dim FechasAnnoFiscal As System.Data.DataSet
        ' Only the first row is read, and its start and end dates are joined with "-", for example
        ' "FechaInicio-FechaFin".
        FechasAnnoFiscal = daoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = FechasAnnoFiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & FechasAnnoFiscal.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    'Cargar nombre empresa
    Private Sub CargarNombreEmpresa(ByVal idEmpresaConsulta As Integer)
        Dim servicioLN As IConfiguracionEmpresa
        servicioLN = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DsEmpresa As DsEmpresa
        DsEmpresa = servicioLN.CargarEmpresa(idEmpresaConsulta)
        ' Takes the name from the first returned company row.
        Me.lblNombreEmpresa.Text = DsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    'Cargar Tipo Auditorias
    Protected Sub CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)
        Dim servicioLN As IaudPlaneacionAuditoria
        servicioLN = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim DsTiposAuditoria As DsTiposAuditoria
        DsTiposAuditoria = servicioLN.ConsultarTiposAuditoria(IdTipoauditoria)
        ' Label text is the localized caption, then ": ", then the description of the first
        ' returned audit type.
        Me.lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNombreTipoAud")) & ": " & _
        DsTiposAuditoria.TipoAuditoria(0).descripcionAuditoria
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Unlike parametros, the report link also forwards IdTipoAuditoria.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/pesoFactorCategoria.aspx?IdEmpresa=" & Request("IdEmpresa") & "&IdTipoAuditoria=" & Request("IdTipoAuditoria") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    'Llena el GridView de factores de riesgo
    Public Sub LLenarFactoresRiesgo()
        Dim servicioLN As IaudPlaneacionAuditoria
        servicioLN = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Dsfactores As DsFactorRiesgoProcesoAuditado
        ' Factors for the audit type, company and period; only the first table is bound.
        Dsfactores = servicioLN.ConsultarFactoresRiesgoPorTipoAuditoria(Request("IdTipoAuditoria"), Request("idTrabajoauditoria"), Request("idEmpresa"), Request("periodoFiscal"))
        Me.gvListaFactores.DataSource = Dsfactores.Tables(0)
        Me.gvListaFactores.DataBind()
        Me.gvListaFactores.Visible = True
    End Sub

    'Llena el GridView de categorias de riesgo
    Public Sub LLenarCategoriasRiesgo()
        Dim daoFacRiesCate As New audDaoFactorRiesgoCategoria
        Dim daoModRiesgo As New audDaoModeloRiesgo
        Dim Dscategorias As DsCategoriaRiesgo
        Dim catFactRiesgo As DsFactorRiesgoCategoriaProceso

        ' The same query runs again in GuardarCalificacion, and the save relies on both returning
        ' the categories in the same order.
        Dscategorias = daoModRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        'LLamar a la tabla del Dscategorias
        For Each registro As DsCategoriaRiesgo.TblCategoriaRiesgoRow In Dscategorias.TblCategoriaRiesgo
            'Verificar el valor de la categoria elegida en el Dscategoria de FactorRiesgoCategoriaProceso.tbl
            ' SI esta mandar el peso solo si existe, sino viene vacia
            '     Llamar al metodo para ver si hay categorias asignadas previamente
            '     en caso que de sea asi se busca cada elemento del dataset para ver si tiene alguna categoria guardada
            catFactRiesgo = daoFacRiesCate.ConsultarPesoCategoriaPorTipoAuditoria(Request("IdTipoAuditoria"), Request("PeriodoFiscal"), Request("IdEmpresa"), lblidFactorRiesgoAsigna.Text, registro.idCategoriaRiesgo)
            ' Each category shows its stored weight for the selected factor, or 0 when none is
            ' stored. For example, a stored weight of 40 shows 40, and a category with no stored
            ' row shows 0.
            If catFactRiesgo.TblFactorRiesgoCategoria.Rows.Count > 0 Then
                ' Only the in-memory rows used for binding change; nothing is saved here.
                registro.pesoCategoriaFactor = catFactRiesgo.TblFactorRiesgoCategoria(0).pesoCategoriaFactor
            Else
                registro.pesoCategoriaFactor = 0
            End If
        Next

        Me.gvListaCategorias.DataSource = Dscategorias.Tables(0)
        Me.gvListaCategorias.DataBind()
        Me.gvListaCategorias.Visible = True

        'LLENAR LABEL CON NOMBRE DE factor
        Dim daoFactorRiesgo As New audDaoFactorRiesgo
        Dim DsFactor As DsFactorRiesgo
        ' The selected factor id from the label is used to show the factor's description above the
        ' category grid.
        DsFactor = daoFactorRiesgo.ConsultarFactorRiesgoPorId(lblidFactorRiesgoAsigna.Text)
        Me.lblFactorRiesgoElegido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblFactor")) & ": " & DsFactor.TblFactorRiesgo(0).descripcionFactor

    End Sub

    'Captura los eventos y argumentos de la grilla de factores
    Protected Sub gvListaFactores_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFactores.RowCommand
        Try

            Dim comando As String = e.CommandName

            ' Only EDITAR is handled; CommandArgument holds the factor id that later calls read
            ' from the label.
            If comando = "EDITAR" Then
                'Asigna el idAsigna a la etiqueta del formulario
                lblidFactorRiesgoAsigna.Text = e.CommandArgument
                LLenarCategoriasRiesgo()
                ' The view switches only after the categories are bound, so the edit view opens
                ' already filled.
                mvAsignaImpacto.SetActiveView(vwEdicion)
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    'Guarda la calificaciones del impacto al nivel de categorías de la empresa

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Try
            ' On success the factor grid is rebound so its Yes/No column shows the new weights. On
            ' failure the view stays on edit and shows the collected errors.
            GuardarCalificacion()
            'Si el proceso de guardar concluye satisfactoriamente los cmapos van deshabilitados
            ucErroresLN.Visible = False
            LLenarFactoresRiesgo()
            mvAsignaImpacto.SetActiveView(vwConsulta)
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    'Guarda la calificaciones del impacto al nivel de categorías de la empresa
    Private Sub GuardarCalificacion()
        ' Validation errors are collected here and thrown together after the loop.
        Dim excepcionLN As New ExceptionLogicaNegocio
        Dim servicioLN As IaudPlaneacionAuditoria
        servicioLN = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim TBLFactorRiesgoCategoriaNew As New DsFactorRiesgoCategoriaProceso
        Dim contador As Integer = 0
        Dim daoModRiesgo As New audDaoModeloRiesgo
        Dim Dscategorias As DsCategoriaRiesgo
        Dscategorias = daoModRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        Dim lblIDRiesgoCategoria As Label
        Dim valorImpacto As Integer
        Dim valorImpactoGuardar As Integer
        Dim sumaPesosCategorias As Integer
        ' contador indexes both the new table and Dscategorias, so grid row i is paired with
        ' category i from the query.
        For Each filaGrid As GridViewRow In gvListaCategorias.Rows
            If filaGrid.RowType = DataControlRowType.DataRow Then
                'Localizar control txtImpacto
                lblIDRiesgoCategoria = filaGrid.FindControl("lblIdCategoria")
                Dim txtImpacto As TextBox = filaGrid.FindControl("txtimpacto")
                ' A non-integer entry adds an error and the loop goes on, so every bad row is
                ' reported together.
                If Integer.TryParse(txtImpacto.Text, valorImpacto) Then
                    If txtImpacto.Text <> "" Then

                        valorImpactoGuardar = txtImpacto.Text
                        ' The running total must end at 100; for example 30, 50 and 20 pass, while
                        ' 30, 50 and 10 give 90 and add the sum error.
                        sumaPesosCategorias += txtImpacto.Text
                    Else
                        Dim errorLN As New ErrorLogicaNegocio
                        errorLN.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblImpactoCategoriaobligatorio"), filaGrid.RowIndex + 1)
                        excepcionLN.agregarError(errorLN)
                        Throw excepcionLN
                    End If
                Else
                    Dim errorLN As New ErrorLogicaNegocio
                    errorLN.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblValorEnteroObligatorio"), filaGrid.RowIndex + 1)
                    excepcionLN.agregarError(errorLN)
                End If
                ' A new row is appended first and then filled by index, with the model category,
                ' factor, weight and audit type.
                TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria.AddTblFactorRiesgoCategoriaRow(TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria.NewTblFactorRiesgoCategoriaRow())
                TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria(contador).idModeloCategoria = Dscategorias.TblCategoriaRiesgo(contador).idModeloCategoria
                TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria(contador).idFactorRiesgo = CInt(lblidFactorRiesgoAsigna.Text)
                TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria(contador).pesoCategoriaFactor = valorImpactoGuardar
                TBLFactorRiesgoCategoriaNew.TblFactorRiesgoCategoria(contador).idTipoAuditoria = CInt(Request("IdTipoAuditoria"))
                contador += 1
            End If
        Next
        ' This also catches a grid with no rows, where the sum stays 0.
        If sumaPesosCategorias <> 100 Then
            Dim errorLN As New ErrorLogicaNegocio
            ' The message is formatted with the selected factor id.
            errorLN.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblErrorSumPesos"), CInt(lblidFactorRiesgoAsigna.Text))
            excepcionLN.agregarError(errorLN)
        End If
        If excepcionLN.getListaErrores().Count > 0 Then
            Throw excepcionLN
        Else
            ' Persists the whole set of rows for the factor only when no error was collected.
            servicioLN.GuardarAsignacionDePesosACategoriasPorFactoresRiesgoInternas(TBLFactorRiesgoCategoriaNew, Request("periodoFiscal"), Request("idEmpresa"))
        End If
    End Sub

    Protected Sub gvListaCategorias_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategorias.RowDataBound
    End Sub

    'Realiza la validación de las casillas
    Protected Sub gvListaFactores_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaFactores.RowDataBound
        ' Runs once per factor row and makes one query each time. An empty category filter returns
        ' any stored weight for that factor, and any such row shows Yes.
        If e.Row.RowType = DataControlRowType.DataRow Then
            'Si el factor ya tiene las categorias completas entonces cambiar el No por SI
            Dim lblSi As Label = e.Row.FindControl("lblSi")
            Dim lblidFactorR As Label = e.Row.FindControl("lblidFactorR")
            Dim daoFacRiesCate As New audDaoFactorRiesgoCategoria
            Dim catFactRiesgo As DsFactorRiesgoCategoriaProceso
            catFactRiesgo = daoFacRiesCate.ConsultarPesoCategoriaPorTipoAuditoria(Request("IdTipoAuditoria"), Request("PeriodoFiscal"), Request("IdEmpresa"), lblidFactorR.Text, "")
            If catFactRiesgo.TblFactorRiesgoCategoria.Rows.Count > 0 Then

                lblSi.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else

                lblSi.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub


End Class
