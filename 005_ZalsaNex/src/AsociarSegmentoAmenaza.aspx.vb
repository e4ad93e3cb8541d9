Option Explicit On

Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Partial Public Class AsociarSegmentoAmenaza
    Inherits BasePage

    ''' <summary>
    ''' idEmpresa, idEstudioAmenaza and idAgente come from the query string only on the first load.
    ''' On every postback the end of Page_Load rebuilds them from the hidden labels, so the click
    ''' handlers see the same ids.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim idEstudioAmenaza As Integer
    Dim idAgente As Integer
    ''' <summary>
    ''' idEstudio is assigned only inside CargarDatosAmenaza, so it gets a value only on a first
    ''' load that carries IdEstudioAmenaza.
    ''' </summary>
    Dim idEstudio As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
                If Not IsNothing(Request.Item("IdEstudioAmenaza")) Then
                    idEstudioAmenaza = CInt(Request.Item("IdEstudioAmenaza"))
                    ' This must run before LlenarDatosSegmentos, because that method reads the
                    ' idEstudioAmenaza field set just above instead of taking it as a parameter.
                    ' If IdEstudioAmenaza is absent, the segments are queried with 0.
                    CargarDatosAmenaza(idEstudioAmenaza)
                End If
                If Not IsNothing(Request.Item("IdAgente")) Then
                    idAgente = CInt(Request.Item("IdAgente"))
                    CargarDatosAgente(idAgente)
                    LlenarDatosSegmentos(CInt(Request.Item("IdAgente")))
                End If

            End If

            ' Writing the ids into labels keeps them in view state across postbacks. A missing
            ' parameter is stored as "0", because the fields default to zero.
            lblIdEmpresa.Text = CStr(idEmpresa)
            lblIdEstudioAmenaza.Text = CStr(idEstudioAmenaza)
            lblIdAgente.Text = CStr(idAgente)
            Dim Master As EncabezadoAudap = Me.Master
            ' The menu and breadcrumb links reuse the company id from the label and pass IdEstudio
            ' and idUsuario on exactly as received in the request.
            Master.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("IdEstudio") & "&idUsuario=" & Request.Item("idUsuario"), CInt(Request.Item("IdEstudio")), idEmpresa)
            Master.RutaPagina("04040305", "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & Request.Item("IdEstudio") & "&idUsuario=" & Request.Item("idUsuario"))
            Permisos()
        End If
        ' This runs on every request, postbacks included, before control events such as
        ' btnGuardar_Click fire. Those handlers therefore read ids restored from the labels.
        If lblIdEmpresa.Text <> "" Then idEmpresa = CInt(lblIdEmpresa.Text)
        If lblIdEstudioAmenaza.Text <> "" Then idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        If lblIdAgente.Text <> "" Then idAgente = CInt(lblIdAgente.Text)
    End Sub

    ''' <summary>
    ''' Reads the user's profile for this company from the first row of the returned table. For the
    ''' profiles listed below, both buttons are hidden and the page becomes read-only.
    ''' </summary>
    Private Sub Permisos()
        Dim usuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet = usuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object = ds.Tables(0).Rows(0).Item("idPerfil")
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            btnGuardar.Visible = False
            btnModificar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' An empty result hides the grid and shows a localized message instead. Otherwise the grid is
    ''' bound to the dataset, and RowDataBound pre-checks rows that already have an association.
    ''' </summary>
    Private Sub LlenarDatosSegmentos(idAgente As Integer)
        Dim elementoServ As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        elementoServ = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim conSegmento As DsEstudioAmenazaSegmento = elementoServ.ConsultarSegmentosAmenaza(idEstudioAmenaza, idAgente)
        If conSegmento.Tables(0).Rows.Count <= 0 Then
            gvListaSegmentos.Visible = False
            lblNoSegmentos.Text = String.Format(CStr(Me.GetLocalResourceObject("lblNoSegmento")))
            lblNoSegmentos.Visible = True
            Exit Sub
        Else
            gvListaSegmentos.DataSource = conSegmento
            gvListaSegmentos.DataBind()
            gvListaSegmentos.Visible = True
            lblNoSegmentos.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sends one row for each grid row that is either checked now or already associated
    ''' (lblIdAmenazaSegmento not "0"). An association the user unchecks is therefore sent with
    ''' seleccionado False instead of being left out. Example: rows with ids "0" checked, "12"
    ''' unchecked and "0" unchecked produce two rows, (0, True) and (12, False).
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim chkSegmento As CheckBox
        Dim elementoServ As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos
        elementoServ = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim segmentosAmenaza As New DsEstudioAmenazaSegmento
        ' j counts the rows added so far, so TblEstudioAmenazaSegmento(j) is always the row added
        ' in the same iteration.
        Dim j As Integer = 0
        For Each rFila As GridViewRow In gvListaSegmentos.Rows
            If rFila.RowType = DataControlRowType.DataRow Then
                chkSegmento = CType(rFila.FindControl("chkSegmento"), CheckBox)
                Dim lblIdAmenazaSegmento As Label
                Dim lblIdAgente As Label
                lblIdAmenazaSegmento = CType(rFila.FindControl("lblIdAmenazaSegmento"), Label)
                lblIdAgente = CType(rFila.FindControl("lblIdAgente"), Label)
                If chkSegmento.Checked Or lblIdAmenazaSegmento.Text <> "0" Then
                    ' A blank row is added first and then filled through index j. The typed row's
                    ' columns are assigned only after it is in the table.
                    segmentosAmenaza.TblEstudioAmenazaSegmento.AddTblEstudioAmenazaSegmentoRow(segmentosAmenaza.TblEstudioAmenazaSegmento.NewTblEstudioAmenazaSegmentoRow())
                    If lblIdAmenazaSegmento.Text <> "0" Then
                        segmentosAmenaza.TblEstudioAmenazaSegmento(j).idEstudioAmenazaSegmento = CInt(lblIdAmenazaSegmento.Text)

                    Else
                        ' An id of 0 marks a new association. A non-zero id identifies the stored
                        ' association being updated.
                        segmentosAmenaza.TblEstudioAmenazaSegmento(j).idEstudioAmenazaSegmento = 0
                    End If

                    ' The segment id is parsed from the text of the first grid cell, so column 0
                    ' must display the numeric segment id.
                    Dim idSegmento As Integer = CInt(rFila.Cells(0).Text)
                    segmentosAmenaza.TblEstudioAmenazaSegmento(j).idSegmento = idSegmento
                    segmentosAmenaza.TblEstudioAmenazaSegmento(j).idEstudioAmenaza = idEstudioAmenaza
                    segmentosAmenaza.TblEstudioAmenazaSegmento(j).seleccionado = chkSegmento.Checked
                    ' The agent id is taken from each row's own label, not from the page-level
                    ' idAgente field.
                    segmentosAmenaza.TblEstudioAmenazaSegmento(j).idAgente = CInt(lblIdAgente.Text)
                    j = j + 1
                End If
            End If
        Next
        Try
            ' On success the save button is hidden and Modificar is shown, so another edit first
            ' needs a reload through btnModificar_Click.
            elementoServ.GuardarSegmentoAmenaza(segmentosAmenaza)
            lblExito.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            btnGuardar.Visible = False
            btnModificar.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnModificar.Visible = False
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Pre-checks each row that already has a stored association. btnGuardar_Click uses the same
    ''' non-"0" marker, so a row that loads checked and is left alone is saved as selected.
    ''' </summary>
    Protected Sub gvListaSegmentos_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaSegmentos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkSegmento As CheckBox
            chkSegmento = CType(e.Row.FindControl("chkSegmento"), CheckBox)
            Dim lblIdAmenazaSegmento As Label
            lblIdAmenazaSegmento = CType(e.Row.FindControl("lblIdAmenazaSegmento"), Label)
            If lblIdAmenazaSegmento.Text <> "0" Then
                chkSegmento.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The agent label combines a localized prefix with the numeric id. The description comes from
    ''' the first row returned for that agent.
    ''' </summary>
    Private Sub CargarDatosAgente(idAgente As Integer)
        Dim elementoServ As IConfiguracionElementoSGR
        elementoServ = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim agente As New DsAgenteGenerador
        agente = elementoServ.CargarAgente(idAgente)
        lblNombreAgente.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNombreAgente"))) & " " & CStr(idAgente) & ": "
        lblDescripcionAgente.Text = agente.TblAgenteGenerador(0).nombreAgente
    End Sub

    ''' <summary>
    ''' Fills the threat labels from the first row, then uses that row's idEstudio to load the
    ''' company and study names through obtenerNombreEmpresaAndEstudio.
    ''' </summary>
    Private Sub CargarDatosAmenaza(idEstudioAmenaza As Integer)
        Dim estudioServ As ISistemaGestionRiesgosEtapaDos
        estudioServ = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenaza As DsEstudioAmenaza = estudioServ.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
        Dim idAmenaza As Integer = dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza
        lblNombreAmenaza.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblAmenaza"))) & " " & CStr(idAmenaza) & ": "
        lblDescripcionAmenaza.Text = dsEstudioAmenaza.TblEstudioAmenaza(0).descripcionAmenaza
        idEstudio = dsEstudioAmenaza.TblEstudioAmenaza(0).idEstudio
        obtenerNombreEmpresaAndEstudio(idEstudio)
    End Sub

    ''' <summary>
    ''' Both names come from the first row of the study dataset.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim elementoServ As ISistemaGestionRiesgosEtapaUno
        elementoServ = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = elementoServ.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Redirects to this same page with the current ids, which forces a fresh first load that
    ''' rebinds the grid with the saved associations. The mod parameter is carried along only when
    ''' it is non-empty.
    ''' </summary>
    Protected Sub btnModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnModificar.Click
        Dim mod1 As String
        mod1 = ""
        If Not String.IsNullOrEmpty(Request.Item("mod")) Then
            mod1 = "&mod=" & Request.Item("mod")
        End If
        Response.Redirect("AsociarSegmentoAmenaza.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEmpresa=" & idEmpresa & "&IdAgente=" & idAgente & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & mod1)
    End Sub

    ''' <summary>
    ''' Sends the same set of ids, plus mod when present, to the segment maintenance page.
    ''' </summary>
    Protected Sub btnMantenimientoSegmentos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoSegmentos.Click
        Dim mod1 As String
        mod1 = ""
        If Not String.IsNullOrEmpty(Request.Item("mod")) Then
            mod1 = "&mod=" & Request.Item("mod")
        End If
        Response.Redirect("../Configuracion/EditarSegmento.aspx?IdEstudioAmenaza=" & idEstudioAmenaza & "&IdEmpresa=" & idEmpresa & "&IdAgente=" & idAgente & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario") & mod1)
    End Sub

End Class
