Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls

''' <summary>
''' Shows the threats of one risk category in a study that fall within a given loss range and level,
''' together with that category's summary figures. On first load it reads the ids from the query
''' string, resolves the study and category from a risk-threat-study id, then fills the grid and the
''' summary labels. The ids are kept in labels, whose text survives postbacks, because the class
''' fields start empty on every request. The master page's menu and breadcrumb are built from the
''' company, user and study ids.
''' </summary>
Public Class PerfilRICategoriaRiesgoNivelCuatro
    Inherits BasePage
    Dim idRango, idNivel, idCategoriaRiesgo, idRiesgoAmenazaEstudio As Integer


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            lblIdEmpresa.Text = Server.HtmlEncode(Request("idEmpresa"))


            ' The grid and summary load only when IdRango is in the query string; without it, only
            ' the menu and breadcrumb are built.
            If Not IsNothing(Request("IdRango")) Then
                idRango = Request("IdRango")
                idNivel = Request("IdNivel")
                lblIdNivel.Text = idNivel
                lblIdRango.Text = idRango
                lblIdEstudio.Text = Server.HtmlEncode(Request("IdEstudio"))

                ' This uses the study id from the query string, because the next call overwrites
                ' lblIdEstudio with the study id stored on the risk-threat record.
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                idRiesgoAmenazaEstudio = Request("IdRiesgoAmenazaEstudio")
                ConsultarDatosCategoriaAndEstudio(idRiesgoAmenazaEstudio)
                ' This reads the label that ConsultarDatosCategoriaAndEstudio has just filled, so
                ' that call has to come first.
                idCategoriaRiesgo = lblIdCategoriaRiesgo.Text

                ConsultarAmenazasPorRangoPerdidaAndCategoria(idRango, idNivel, lblIdEstudio.Text, idCategoriaRiesgo)
                LlenarDatosCategoria(lblIdEstudio.Text, idCategoriaRiesgo)
            End If
            If lblIdNivel.Text <> "" Then idNivel = lblIdNivel.Text
            If lblIdRango.Text <> "" Then idRango = lblIdRango.Text

            Dim masterControl As EncabezadoAudap = Master
            ' The same query string is passed to both the menu and the breadcrumb so their links
            ' keep the company, user and study ids.
            Dim url As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            masterControl.CargarMenu("0404", 6, url, lblIdEstudio.Text, lblIdEmpresa.Text)
            masterControl.RutaPagina("0404030701", url)

        End If

        ' This runs on every request, including postbacks, and restores the fields from the label
        ' values kept in view state.
        If lblIdNivel.Text <> "" Then
            idNivel = lblIdNivel.Text
        End If

        If lblIdRango.Text <> "" Then
            idRango = lblIdRango.Text
        End If

    End Sub

    ''' <summary>
    ''' Only the first row of the result is read, so a study with no rows throws here.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim impl As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = impl.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio

        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    Private Sub ConsultarAmenazasPorRangoPerdidaAndCategoria(ByVal idRango As Integer, ByVal idNivel As Integer,
                                                             ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer)

        Dim impl As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio = impl.ConsultarAmenazasPorRangoPerdidaAndCategoria(idRango, idNivel, idEstudio, idCategoriaRiesgo)
        gvAmenazasPorRangoPerdida.DataSource = dsRiesgoAmenazaEstudio
        gvAmenazasPorRangoPerdida.DataBind()
        gvAmenazasPorRangoPerdida.Visible = True

    End Sub

    ''' <summary>
    ''' This is the only place the study and category ids are derived. Later steps read them back
    ''' from these two labels.
    ''' </summary>
    Public Sub ConsultarDatosCategoriaAndEstudio(ByVal idRiesgoAmenazaEstudio As Integer)
        Dim impl As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsRiesgoAmenazaEstudio As DsRiesgoAmenazaEstudio = impl.CargarIdentificadoresDeEstudioAndCategoriaRiesgo(idRiesgoAmenazaEstudio)


        lblIdEstudio.Text = dsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudio(0).idEstudio
        lblIdCategoriaRiesgo.Text = dsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudio(0).idCategoriaRiesgo
    End Sub

    ''' <summary>
    ''' The four summary labels all come from the first row of the category query.
    ''' </summary>
    Private Sub LlenarDatosCategoria(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer)
        Dim impl As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsRiesgoAmenazaEstado As DsRiesgoAmenazaEstudio = impl.ConsultarDatosCategoriaRiesgo(idEstudio, idCategoriaRiesgo)

        lblAmenazas.Text = dsRiesgoAmenazaEstado.TblRiesgoAmenazaEstudio(0).TotalAmenazas
        lblCategoria.Text = dsRiesgoAmenazaEstado.TblRiesgoAmenazaEstudio(0).descripcionCategoria
        lblRiesgoInherente.Text = dsRiesgoAmenazaEstado.TblRiesgoAmenazaEstudio(0).RInherente
        lblSignificadoRiesgo.Text = dsRiesgoAmenazaEstado.TblRiesgoAmenazaEstudio(0).significadoRiesgo


    End Sub
End Class
