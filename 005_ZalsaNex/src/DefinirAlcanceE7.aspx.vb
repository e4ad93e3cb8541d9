Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Public Class DefinirAlcanceE7
    Inherits BasePage

    ''' <summary>
    ''' Runs only on the first request. It copies IdEmpresa and idEstudio from the query string into
    ''' labels, and those labels carry the ids across postbacks because every later handler reads
    ''' them from the labels, not from the request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If

            ' CargarEstudio takes an Integer, so if idEstudio is empty or not numeric, the
            ' implicit conversion throws here.
            CargarEstudio(lblIdEstudio.Text)
            CargarTecnica()

            'Cargar menu y paginación
            Dim master As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)

            ' The same query string feeds both the master page's menu and its page path. idUsuario
            ' is read from the request each time because no label keeps it.
            Dim liga As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            master.CargarMenu("0404", 6, liga, lblIdEstudio.Text, lblIdEmpresa.Text)
            master.RutaPagina("0404070104", liga)
        End If
    End Sub
    ''' <summary>
    ''' Shows the company and study names from the first row of TblEstudio, so an empty result
    ''' throws on index 0.
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        Dim DtsEstudio As DsEstudio
        Dim ServicioConsultarEstudio As ISistemaGestionRiesgosEtapaUno
        ServicioConsultarEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        DtsEstudio = ServicioConsultarEstudio.CargarEstudio(idEstudio)
        lblNombreEmpresa.Text = DtsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = DtsEstudio.TblEstudio(0).nombreEstudio
    End Sub
    ''' <summary>
    ''' Binds the technique dropdown first, so that CargarCifra can use the dropdown's default
    ''' SelectedValue to start loading the dependent grids.
    ''' </summary>
    Sub CargarTecnica()
        Dim daoCifra As New audCifra
        Dim dtsCifra As DataSet
        dtsCifra = daoCifra.CifraConTecnica(lblIdEmpresa.Text, lblIdEstudio.Text)
        drpTecnica.DataSource = dtsCifra.Tables(0)
        drpTecnica.DataTextField = "nombreTecnica"
        drpTecnica.DataValueField = "idTecnicaAuditoriaSeleccionada"
        drpTecnica.DataBind()

        CargarCifra()
    End Sub
    ''' <summary>
    ''' Loads the chain technique, then cifra grid, then amenaza grid, then escenario and objetivo
    ''' grids, each level keyed by the first row of the level above. If no row matches, the grid
    ''' keeps its earlier data and visibility, and the levels below are not reloaded.
    ''' </summary>
    Private Sub CargarCifra()
        Dim daoCifra As New audCifra
        Dim dtsCifra As DataSet
        dtsCifra = daoCifra.CifraTecnicaElegida(lblIdEmpresa.Text, lblIdEstudio.Text, drpTecnica.SelectedValue)
        If dtsCifra.Tables(0).Rows.Count > 0 Then
            gvCifra.DataSource = dtsCifra
            gvCifra.DataBind()
            gvCifra.Visible = True
            CargarAmenaza(dtsCifra.Tables(0).Rows(0)("idCifraCriticaAmenaza"))
        End If
    End Sub
    Private Sub CargarAmenaza(ByVal idCifra As Integer)
        Dim daoCifra As New audCifra
        Dim dtsCifra As DataSet
        ' Here the study id is passed before the company id, the reverse of the order used for
        ' CifraTecnicaElegida.
        dtsCifra = daoCifra.CifraAmenazaSeleccionada(lblIdEstudio.Text, lblIdEmpresa.Text, idCifra)
        If dtsCifra.Tables(0).Rows.Count > 0 Then
            gvAmenaza.DataSource = dtsCifra
            gvAmenaza.DataBind()
            gvAmenaza.Visible = True
            CargarEscenario(dtsCifra.Tables(0).Rows(0)("idAmenaza"))
            CargarObjetivo(dtsCifra.Tables(0).Rows(0)("idAmenaza"))
        End If
    End Sub
    Private Sub drpTecnica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpTecnica.SelectedIndexChanged
        ' Both selections go back to row 0 so the highlighted rows match the first-row ids that
        ' CargarCifra and CargarAmenaza load.
        gvCifra.SelectedIndex = 0
        gvAmenaza.SelectedIndex = 0
        CargarCifra()
    End Sub
    Protected Sub gvCifra_SelectedIndexChanging(sender As Object, e As GridViewSelectEventArgs) Handles gvCifra.SelectedIndexChanging
        ' The new cifra comes from the clicked row's DataKey. The amenaza selection returns to row
        ' 0 because CargarAmenaza loads details for the first amenaza.
        CargarAmenaza(gvCifra.DataKeys(e.NewSelectedIndex).Value)
        gvAmenaza.SelectedIndex = 0
    End Sub
    Protected Sub gvAmenaza_SelectedIndexChanging(sender As Object, e As GridViewSelectEventArgs) Handles gvAmenaza.SelectedIndexChanging
        ' The amenaza id is the text of the clicked row's second cell, converted implicitly to
        ' Integer, so that column must display the numeric id.
        CargarEscenario(Me.gvAmenaza.Rows(e.NewSelectedIndex).Cells(1).Text)
        CargarObjetivo(Me.gvAmenaza.Rows(e.NewSelectedIndex).Cells(1).Text)
    End Sub
    Protected Sub CargarEscenario(idAmenaza As Integer)
        Dim dao As New audDaoHallazgos
        Dim dts As DataSet

        dts = dao.ConsultarEscenariosporAmenaza(lblIdEstudio.Text, idAmenaza)

        ' An empty result hides the grid instead of leaving rows from an earlier amenaza visible.
        If dts.Tables(0).Rows.Count = 0 Then
            gvEscenario.Visible = False
        Else
            gvEscenario.DataSource = dts.Tables(0)
            gvEscenario.DataBind()
            gvEscenario.Visible = True
        End If
    End Sub
    Protected Sub CargarObjetivo(idAmenaza As Integer)
        Dim dao As New audDaoObjetivosControlE6
        Dim dts As DataSet

        dts = dao.ObjetivosdeControlporAmenaza(lblIdEstudio.Text, idAmenaza)

        If dts.Tables(0).Rows.Count = 0 Then
            gvObjetivo.Visible = False
        Else
            gvObjetivo.DataSource = dts.Tables(0)
            gvObjetivo.DataBind()
            gvObjetivo.Visible = True
        End If
    End Sub
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The redirect forwards the stored ids, plus idUsuario and id taken from the current
        ' request.
        Response.Redirect("~/Reportes/audEtapa7/AlcancePruebaSustantiva.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
