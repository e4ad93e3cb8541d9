#Region "Librerias"

Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionElementoSGR
Imports System.Data

#End Region

''' <summary>
''' ASP.NET page that shows a questionnaire grid for one company and study, filtered by a
''' characteristic chosen in a dropdown, and saves the answer and comment picked on each row. On
''' first load it copies the company and study ids from the query string into labels, and every
''' later query reads them back from those labels. The characteristic list is bound before the
''' questionnaire because the grid query uses the dropdown's selected value. After each load,
''' characteristic change and save, VerificaEstado marks each characteristic as finished or in
''' progress from the unanswered questions, updates the stored menu states and reloads the master
''' page menu.
''' </summary>
Public Class CuestionarioCriterio
    Inherits BasePage

#Region "Pagina"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            ' If a query-string value is missing, the label keeps its markup text, and the CInt
            ' calls below need that text to be numeric.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' This runs only on the first request; on postbacks the ids come from the label texts,
            ' which ASP.NET keeps in view state.
            ObtenerNombresDeEstudioYEmpresa(CInt(lblIdEstudio.Text))

            CargarCaracteristica()

            CargarCuestionario()

            Permisos()

            With DirectCast(Master, EncabezadoAudap)

                .RutaPagina("0404070402", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)

            End With

        End If


        ' This runs on every request, postbacks included, so the event handlers that call it again
        ' run it a second time in the same request.
        VerificaEstado()

    End Sub

    ''' <summary>
    ''' Disables saving in two independent cases: the stage's EstadoE7 column is "T", or the user's
    ''' profile for this company is one of the listed values. Each query reads its first row, so
    ''' each must return at least one row. The study id here comes straight from the query string,
    ''' not from the label.
    ''' </summary>
    Private Sub Permisos()
        Dim dao As New audDaoCierreEtapas()
        Dim ds As DataSet

        ds = dao.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        If ds.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            btnGuardarRespuesta.Enabled = False
        End If
        'PERMISOS POR USUARIO'
        Dim daoU As New ConfiguracionEmpresa.DaoUsuario()

        Dim dt As DataSet = daoU.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idperfil As Object = dt.Tables(0).Rows(0).Item("idPerfil")

        If (idperfil = Sesion.perfilEnum.Lider_del_equipo) OrElse (idperfil = 17) OrElse (idperfil = Sesion.perfilEnum.Gestor_de_empresa) OrElse (idperfil = 6) Then
            btnGuardarRespuesta.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reads the names from the first row of TblEstudio, so the study must exist.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno
        Dim datosEstudio As DsEstudio

        servicioEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        datosEstudio = servicioEtapaUno.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = datosEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = datosEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' The value field idCriterioEstudio is what VerificaEstado matches against unanswered
    ''' questions. With no rows the dropdown stays unbound, so CargarCuestionario then receives an
    ''' empty SelectedValue.
    ''' </summary>
    Private Sub CargarCaracteristica()
        Dim dao As New audDaoCriterioCobit()
        Dim datos As DataSet

        datos = dao.ConsultarCaracteristicaSeleccionada(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "")
        If datos.Tables(0).Rows.Count > 0 Then
            drpCaracteristica.DataSource = datos.Tables(0)
            drpCaracteristica.DataTextField = "nombreCaracteristica"
            drpCaracteristica.DataValueField = "idCriterioEstudio"
            drpCaracteristica.DataBind()

        End If
    End Sub

    Private Sub CargarCuestionario()
        Dim dao As New audDaoCriterioCobit()
        Dim datos As DataSet

        datos = dao.Cuestionario(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), drpCaracteristica.SelectedValue)

        ' When there are no rows the grid is only hidden, not rebound, so it still holds its old
        ' rows.
        gvCuestionario.Visible = datos.Tables(0).Rows.Count > 0

        If datos.Tables(0).Rows.Count > 0 Then

            gvCuestionario.DataSource = datos.Tables(0)

            gvCuestionario.DataBind()

        End If

    End Sub

    ''' <summary>
    ''' For each data row, fills that row's answer dropdown. The answer list is queried once per
    ''' row.
    ''' </summary>
    Protected Sub gvCuestionario_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvCuestionario.RowDataBound

        Dim dao As New DaoRespuesta
        Dim dr As DataRow
        Dim gvrResultado As GridViewRow
        Dim drpRespuesta As DropDownList
        Dim datosRespuesta As DsRespuesta

        If (e.Row.RowType = DataControlRowType.DataRow) Then

            gvrResultado = e.Row.Cells(1).NamingContainer

            drpRespuesta = CType(gvrResultado.FindControl("drpRespuesta"), DropDownList)

            datosRespuesta = dao.ConsultarRespuesta(CInt(lblIdEmpresa.Text))

            For Each dr In datosRespuesta.TblRespuesta.Rows
                ' Replaces the description with localized resource text for the four known short
                ' codes. Rows with any other code keep their stored description.
                Select Case dr("descripcionA")
                    Case "S"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "SCobit")
                    Case "CS"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "CSCobit")
                    Case "SAV"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "SAVCobit")
                    Case "N"
                        dr("descripcion") = GetGlobalResourceObject("Idioma", "NCobit")
                End Select
            Next

            drpRespuesta.DataSource = datosRespuesta
            drpRespuesta.DataValueField = datosRespuesta.TblRespuesta.idRespuestaColumn.ColumnName
            drpRespuesta.DataTextField = datosRespuesta.TblRespuesta.descripcionColumn.ColumnName

            drpRespuesta.DataBind()

            ' Runs after DataBind so that any item it adds is not cleared by the binding.
            WebCambios.adicionaVacioADropDownSeleccione(drpRespuesta)

            ' Preselects the stored answer from the row's hidden label. That text must be one of
            ' the listed answer ids or an item added above, or ASP.NET throws during binding.
            drpRespuesta.SelectedValue = CType(gvrResultado.FindControl("lblRespuesta"), Label).Text

        End If

    End Sub

    Protected Sub drpCaracteristica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpCaracteristica.SelectedIndexChanged

        CargarCuestionario()

        VerificaEstado()

    End Sub

    ''' <summary>
    ''' Rows whose dropdown is left empty are skipped and keep their stored value. The row's
    ''' DataKeys value identifies the record being updated.
    ''' </summary>
    Protected Sub btnGuardarRespuesta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarRespuesta.Click

        Dim dao As New audDaoCriterioCobit
        Dim comentario As String
        Dim fila As GridViewRow

        For Each fila In gvCuestionario.Rows

            comentario = CType(fila.FindControl("txtComentario"), TextBox).Text

            If CType(fila.FindControl("drpRespuesta"), DropDownList).SelectedValue = "" Then

            Else

                dao.ActualizaCuestionario(CInt(CType(fila.FindControl("drpRespuesta"), DropDownList).SelectedValue), comentario, CInt(gvCuestionario.DataKeys(fila.RowIndex).Value))

            End If

        Next

        ' Passing the menu code makes VerificaEstado use it as the upper bound when every question
        ' is answered.
        VerificaEstado("0404070402")


    End Sub

    ''' <summary>
    ''' Example for MenuA when no questions are unanswered: UltimoMenuTerminado returns
    ''' "0404070406", so MenuA is "0404070406". If it returns "0404070403", MenuA is "0404070404". A
    ''' non-empty MenuLimite, as passed after a save, replaces either result. The comparison is on
    ''' strings, and it matches numeric order only because both codes have the same length and
    ''' contain only digits.
    ''' </summary>
    Private Sub VerificaEstado(Optional ByVal MenuLimite As String = "")
        Dim daoC1 As New audDaoCriterioCobit
        Dim dsC As DataSet
        Dim SiteMap As New SiteMapDao
        Dim dr As DataRow
        Dim i, j As Integer
        ' inserta LBLTERMINADO
        For i = 0 To drpCaracteristica.Items.Count - 1
            ' Both suffixes are stripped before the finished suffix is added, so repeated calls
            ' never stack them. For example, "Name - [in progress]" becomes "Name" and then "Name
            ' - [finished]".
            drpCaracteristica.Items(i).Text = Replace(drpCaracteristica.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM"), "", 1, -1)
            drpCaracteristica.Items(i).Text = Replace(drpCaracteristica.Items(i).Text, " - " & GetGlobalResourceObject("Idioma", "lblEnEstudio"), "", 1, -1)
            drpCaracteristica.Items(i).Text = drpCaracteristica.Items(i).Text & " - " & GetGlobalResourceObject("Idioma", "lblTerminadoM")
        Next

        dsC = daoC1.PreguntaSinRespuesta(CInt(lblIdEmpresa.Text), lblIdEstudio.Text)
        Dim MenuAC As String
        Dim MenuA As String

        If dsC.Tables(0).Rows.Count = 0 Then
            MenuAC = SiteMap.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            MenuA = IIf(MenuAC > "0404070404", MenuAC, "0404070404")

            If MenuLimite <> "" Then
                MenuA = MenuLimite
            End If

            SiteMap.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", MenuA)

        Else

            ' Each unanswered question switches its characteristic's suffix from finished to in
            ' progress. Characteristics with no unanswered question keep the finished suffix.
            For Each dr In dsC.Tables(0).Rows
                For j = 0 To drpCaracteristica.Items.Count - 1
                    If dr("idCriterioEstudio") = drpCaracteristica.Items(j).Value Then
                        drpCaracteristica.Items(j).Text = Replace(drpCaracteristica.Items(j).Text, GetGlobalResourceObject("Idioma", "lblTerminadoM"), GetGlobalResourceObject("Idioma", "lblEnEstudio"))
                    End If
                Next

            Next
            ' While questions remain unanswered, the update range stops at "0404070402" instead of
            ' the computed MenuA.
            SiteMap.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", "0404070402")

        End If

        ' The report button is enabled when at least one characteristic is finished. It is set to
        ' True only here, so otherwise it keeps its previous state.
        For j = 0 To drpCaracteristica.Items.Count - 1
            If drpCaracteristica.Items(j).Text.Contains(GetGlobalResourceObject("Idioma", "lblTerminadoM")) Then
                btnReporte.Enabled = True
                Exit For
            End If
        Next

        ' The menu is reloaded after ActualizarEstados so that it shows the states just written.
        With DirectCast(Master, EncabezadoAudap)

            .CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
        End With

    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Forwards the company and study ids together with the id and idUsuario values from the
        ' current query string, and sets Formato to D.
        Response.Redirect("~/Reportes/audEtapa7/CuestionarioCobit.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" + lblIdEstudio.Text & "&Formato=D&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub



#End Region

End Class
