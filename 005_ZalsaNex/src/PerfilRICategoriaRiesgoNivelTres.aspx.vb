Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos


''' <summary>
''' Shows one risk category of a study at level three. On first load, the risk-threat-study id and
''' level from the query string are turned into study and category ids by the stage-two service, and
''' those ids fill the study and company names, the category summary and a grid of threats spread
''' across loss ranges. Hidden labels carry these ids across postbacks, because the page fields
''' start empty on every request. ConsultarDatosCategoriaAndEstudio must run first, since it fills
''' lblIdCategoriaRiesgo, which Page_Load reads right after. The grid's row command leads to the
''' level-four page, and the report button, shown only for one user profile, opens the matching
''' report.
''' </summary>
Public Class PerfilRICategoriaRiesgoNivelTres
    Inherits BasePage
#Region "Atributos"

    ''' <summary>
    ''' These fields are rebuilt on each request, either from the query string on first load or from
    ''' the hidden labels on postback.
    ''' </summary>
    Dim idCategoriaRiesgo As Integer
    Dim idNivel As Integer
    Dim idRiesgoAmenazaEstudio As Integer

#End Region
#Region "Eventos"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            ' This label is overwritten later by LlenarDatosCategoria with the company id stored
            ' on the category row.
            lblIdEmpresa.Text = Request("idmEpresa")

            'IdRiesgoAmenaza para conocer los datos del estudio al que pertenece
            'la categoria
            If Not IsNothing(Request("IdRiesgoAmenazaEstudio")) Then
                idRiesgoAmenazaEstudio = CInt(Request("IdRiesgoAmenazaEstudio"))
                ' Only IdRiesgoAmenazaEstudio is checked for presence, so CInt raises an exception
                ' if IdNivel is missing or not numeric.
                idNivel = CInt(Request("IdNivel"))

                ' Besides returning the study id, this call sets lblIdCategoriaRiesgo, which the
                ' line below depends on.
                lblIdEstudio.Text = ConsultarDatosCategoriaAndEstudio(idRiesgoAmenazaEstudio)

                obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))

                idCategoriaRiesgo = CInt(lblIdCategoriaRiesgo.Text)

                LlenarDatosCategoria(lblIdEstudio.Text, idCategoriaRiesgo)

                LlenarAmenazasPorRangosdePerdida(CInt(lblIdEstudio.Text), idCategoriaRiesgo, idNivel)


            End If

            Dim maestro As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' When the study was not resolved, the study value in this query string is left empty.
            Dim cadenaUrl = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text

            ' Guards against CInt on an empty label, which would throw.
            If lblIdEstudio.Text <> "" Then
                maestro.CargarMenu("0404", 6, cadenaUrl, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            End If
            maestro.RutaPagina("0404030701", cadenaUrl)
            'habilita permisos de acuerdo al perfil
            Permisos()

        End If

        ' On postback, the level and category are restored from labels. lblIdNivel is filled only
        ' after the grid loads, so an empty label skips this. For example, "3" restores idNivel as
        ' 3.
        If lblIdNivel.Text <> "" Then
            idNivel = CInt(lblIdNivel.Text)
            idCategoriaRiesgo = CInt(lblIdCategoriaRiesgo.Text)
        End If

        If lblIdRiesgoAmenazaEstudio.Text <> "" Then
            idRiesgoAmenazaEstudio = CInt(lblIdRiesgoAmenazaEstudio.Text)
        End If

    End Sub
    Private Sub Permisos()
        Dim sesionActual As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsResultado As DataSet
        Dim dao As New DaoUsuario
        ' Reads the current user's profile for this company. A missing session object would fail
        ' on IdUsuario.
        dsResultado = dao.PerfilUsuario(sesionActual.IdUsuario, CInt(lblIdEmpresa.Text), 0)

        ' An empty result hides the button, and so does a first-row idPerfil other than 16.
        btnReporte.Visible = dsResultado.Tables(0).Rows.Count > 0 AndAlso dsResultado.Tables(0).Rows(0)("idPerfil") = 16
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim serv As ISistemaGestionRiesgosEtapaUno
        serv = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio = serv.CargarEstudio(idEstudio)

        'Selecciona el estudio con el que se esta trabajando
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' Only the first row of the result is used. An empty table makes the indexer throw.
    ''' </summary>
    Public Function ConsultarDatosCategoriaAndEstudio(ByVal idRiesgoAmenazaEstudio As Integer) As Object

        'obtener los datos que pertenecen al estudio y la categoria de riesgo seleccionada
        Dim serv As ISistemaGestionRiesgosEtapaDos
        serv = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        'Resultado de la consulta que obtiene el IdEstudio y Categoria
        ' de riesgo seleccionada
        Dim dsEstudioCategoriaRiesgo As DsRiesgoAmenazaEstudio
        dsEstudioCategoriaRiesgo = serv.CargarIdentificadoresDeEstudioAndCategoriaRiesgo(idRiesgoAmenazaEstudio)

        'Asignacion de valores de los Identificadores que serviran para cargar los datos
        lblIdEstudio.Text = dsEstudioCategoriaRiesgo.TblRiesgoAmenazaEstudio(0).idEstudio
        lblIdCategoriaRiesgo.Text = dsEstudioCategoriaRiesgo.TblRiesgoAmenazaEstudio(0).idCategoriaRiesgo

        ' Returns the label text, a string, typed as Object.
        Return lblIdEstudio.Text

    End Function

    ''' <summary>
    ''' obtiene los datos de la categoria de riesgoseleccionada.
    ''' </summary>
    Private Sub LlenarDatosCategoria(ByVal idEstudio, ByVal idCategoriaRiesgo)

        Dim serv As ISistemaGestionRiesgosEtapaDos
        serv = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim dsInformacionCategoria As DsRiesgoAmenazaEstudio
        ' The parameters are untyped, so CInt converts the label text passed in.
        dsInformacionCategoria = serv.ConsultarDatosCategoriaRiesgo(CInt(idEstudio), CInt(idCategoriaRiesgo))

        lblIdEmpresa.Text = dsInformacionCategoria.TblRiesgoAmenazaEstudio(0).idEmpresa
        lblAmenazas.Text = dsInformacionCategoria.TblRiesgoAmenazaEstudio(0).TotalAmenazas
        lblCategoria.Text = dsInformacionCategoria.TblRiesgoAmenazaEstudio(0).descripcionCategoria
        lblRiesgoInherente.Text = dsInformacionCategoria.TblRiesgoAmenazaEstudio(0).RInherente
        lblSignificadoRiesgo.Text = dsInformacionCategoria.TblRiesgoAmenazaEstudio(0).significadoRiesgo


    End Sub

    Private Sub LlenarAmenazasPorRangosdePerdida(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer, ByVal idNivel As Integer)

        Dim serv As ISistemaGestionRiesgosEtapaDos
        serv = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim dsResultadoRangos As DsRangoPerdidaEstudio
        dsResultadoRangos = serv.ConsultarDistribucionAmenazasEnRangosDePerdida(idEstudio, idCategoriaRiesgo, idNivel)


        'Metodo que llena el grid 
        gvRangoPerdida.DataSource = dsResultadoRangos
        gvRangoPerdida.DataBind()
        gvRangoPerdida.Visible = True

        ' Valores que se envian al reporte 
        Dim Reporte As Com.Alvozo.Reportes.ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel3 = rvReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel3.Report
        Reporte.IdEstudio = idEstudio
        Reporte.IdCategoriaRiesgo = idCategoriaRiesgo
        Reporte.IdNivel = idNivel

        ' Stored so that Page_Load can restore idNivel on later postbacks.
        lblIdNivel.Text = idNivel

    End Sub

    Protected Sub gvRangoPerdida_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvRangoPerdida.RowCommand

        ' Read again from Request because the postback keeps the page's query string.
        idRiesgoAmenazaEstudio = CInt(Request("IdRiesgoAmenazaEstudio"))
        idNivel = CInt(Request("IdNivel"))

        ' CommandArgument carries the loss-range id of the clicked row and is forwarded as
        ' IdRango.
        If e.CommandName = "VER" Then
            'actualizar la ruta
            Response.Redirect("PerfilRICategoriaRiesgoNivelCuatro.aspx?idEmpresa=" & lblIdEmpresa.Text &
                              "&idEstudio=" & lblIdEstudio.Text _
                              & "&IdNivel=" & idNivel & "&IdRango=" & e.CommandArgument &
                               "&IdRiesgoAmenazaEstudio=" & idRiesgoAmenazaEstudio & "&idUsuario=" & Request("idUsuario"))

        End If


    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As System.EventArgs) Handles btnReporte.Click

        ' idCategoriaRiesgo and idNivel come from the labels that Page_Load restored on this
        ' postback.
        Response.Redirect("../Reportes/Etapa2/" &
                         "ReportePerfileriesgoInherentePorCategoriaRiesgoNivel3.aspx?IdEmpresa=" & lblIdEmpresa.Text &
                         "&IdEstudio=" & lblIdEstudio.Text & "&IdCategoriaRiesgo=" & idCategoriaRiesgo & "&IdNivel=" & idNivel & "&idUsuario=" & Request("idUsuario"))

    End Sub

#End Region
End Class
