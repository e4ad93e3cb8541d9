Imports System.Data
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Reportes
Imports System.Web
''' <summary>
''' Shows the inherent-risk profile of one risk category within a study, split into up to three risk
''' levels, with links down to a level-three page and to a report. On first load it reads the study
''' and category ids from the query string. It then fills the labels from the stage-one and
''' stage-two risk services, builds the master page menu and breadcrumb, and decides whether the
''' report button is visible. Ids that later clicks need are kept in labels rather than in the
''' private fields, since the fields start over on every request. Each click handler reads those
''' labels and redirects with them in the query string.
''' </summary>
Public Class PerfilRICategoriaRiesgoNivelDos
    Inherits BasePage

    ''' <summary>
    ''' Restored from lblIdCategoriaRiesgo on every load, so btnReporte_Click sees the category
    ''' chosen on the first request.
    ''' </summary>
    Private idCategoriaRiesgo As Integer
    ''' <summary>
    ''' Set only in a click handler, just before the redirect that uses it.
    ''' </summary>
    Private idNivel As Integer
    Private idRiesgoAmenazaEstudio As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            If Not IsNothing(Request.Item("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request.Item("IdEstudio")
                ' ConsultarEmpresa also fills the company and study name labels as a side effect.
                Me.lblIdEmpresa.Text = ConsultarEmpresa(CInt(Me.lblIdEstudio.Text))
            End If

            If Not IsNothing(Request.Item("IdCategoriaRiesgo")) Then
                ' The query value is converted implicitly to Integer, so a non-numeric value
                ' throws InvalidCastException.
                idCategoriaRiesgo = Request.Item("IdCategoriaRiesgo")
                LlenarDatosCategoria(CInt(Me.lblIdEstudio.Text), idCategoriaRiesgo)
                LlenarNivelRiesgoInherente(CInt(Me.lblIdEstudio.Text), idCategoriaRiesgo)
            End If
            ' Copying the raw value into a label lets postbacks rebuild idCategoriaRiesgo at the
            ' end of Page_Load.
            Me.lblIdCategoriaRiesgo.Text = Request.Item("IdCategoriaRiesgo")
            Dim maestra As EncabezadoAudap = Me.Master
            ' The same company, user and study parameters feed both the menu and the breadcrumb.
            Dim queryString As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            maestra.CargarMenu("0404", 6, queryString, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

            ' Armar la ruta de páginas
            maestra.RutaPagina("0404030701", queryString)

            ' This must run after lblIdEmpresa has been filled, because Permisos converts that
            ' label to the company id.
            Permisos()
        End If

        ' If the company label is empty on a later request, the company is looked up again from
        ' the study id in lblIdEstudio.
        If lblIdEmpresa.Text = "" Then
            Me.lblIdEmpresa.Text = ConsultarEmpresa(CInt(Me.lblIdEstudio.Text))
        End If

        If lblIdCategoriaRiesgo.Text <> "" Then
            idCategoriaRiesgo = CInt(Me.lblIdCategoriaRiesgo.Text)
        End If
    End Sub
    Private Sub Permisos()
        Dim ds As DataSet
        Dim daoPerfil As DaoUsuario
        Dim s As Sesion = Session(WebCambios.DATOS_SESION)

        daoPerfil = New DaoUsuario
        ds = daoPerfil.PerfilUsuario(s.IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)

        ' Shown only if the user has at least one profile row for this company and the first row's
        ' idPerfil is 16. With no rows, AndAlso stops before Rows(0) is read.
        btnReporte.Visible = ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Rows(0)("idPerfil") = 16
    End Sub
    ''' <summary>
    ''' No return type is declared, so it returns Object. That value is the first study row's
    ''' idEmpresa, and the caller writes it into the label.
    ''' </summary>
    Public Function ConsultarEmpresa(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)

        ' The function writes lblIdEmpresa itself, so the caller's assignment stores the same
        ' value again.
        Me.lblIdEmpresa.Text = ds.TblEstudio(0).idEmpresa
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio

        Return ds.TblEstudio(0).idEmpresa
    End Function
    Private Sub LlenarDatosCategoria(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        ' Only the first returned row is read for the category summary.
        Dim ds As DsRiesgoAmenazaEstudio = servicio.ConsultarDatosCategoriaRiesgo(idEstudio, idCategoriaRiesgo)

        Me.lblAmenazas.Text = ds.TblRiesgoAmenazaEstudio(0).TotalAmenazas
        Me.lblCategoria.Text = ds.TblRiesgoAmenazaEstudio(0).descripcionCategoria
        Me.lblRiesgoInherente.Text = ds.TblRiesgoAmenazaEstudio(0).RInherente
        Me.lblSignificadoRiesgo.Text = ds.TblRiesgoAmenazaEstudio(0).significadoRiesgo

    End Sub
    ''' <summary>
    ''' Each returned row is routed by idNivel: 1 fills the very-high/red controls, 2 the
    ''' high/yellow ones and 3 the acceptable/green ones, and other ids are ignored. For example,
    ''' rows with levels 1 and 3 make only lnkNivelMuyAlto and lnkNivelAceptable visible.
    ''' </summary>
    Private Sub LlenarNivelRiesgoInherente(ByVal idEstudio As Integer, ByVal idCategoriaRiesgo As Integer)
        Dim i As Integer
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim ds As DsRiesgoAmenazaEstudio
        Dim report As ReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel2
        ds = servicio.ConsultarNivelRiesgoInherentePorCategoriaRiesgo(idEstudio, idCategoriaRiesgo)
        i = 0
        ' i tracks the row position, so ds.TblRiesgoAmenazaEstudio(i) is the same row as ORow.
        For Each ORow As DsRiesgoAmenazaEstudio.TblRiesgoAmenazaEstudioRow In ds.TblRiesgoAmenazaEstudio.Rows
            Select Case ds.TblRiesgoAmenazaEstudio(i).idNivel
                Case 1
                    Me.lblMuyAlto.Text = ds.TblRiesgoAmenazaEstudio(i).nivelRiesgo
                    ' All three cases write this one label, so after the loop it holds the id from
                    ' the last matched row, and each level link sends that id.
                    Me.lblIdRiesgoAmenazaEstudio.Text = ds.TblRiesgoAmenazaEstudio(i).idRiesgoAmenazaEstudio
                    Me.lnkNivelMuyAlto.Visible = True
                    Me.lblIdNivelRojo.Text = ds.TblRiesgoAmenazaEstudio(i).idNivel
                Case 2
                    Me.lblAlto.Text = ds.TblRiesgoAmenazaEstudio(i).nivelRiesgo
                    Me.lblIdRiesgoAmenazaEstudio.Text = ds.TblRiesgoAmenazaEstudio(i).idRiesgoAmenazaEstudio
                    Me.lnkNivelAlto.Visible = True
                    Me.lblIdNivelAmarillo.Text = ds.TblRiesgoAmenazaEstudio(i).idNivel
                Case 3
                    Me.lblAceptable.Text = ds.TblRiesgoAmenazaEstudio(i).nivelRiesgo
                    Me.lblIdRiesgoAmenazaEstudio.Text = ds.TblRiesgoAmenazaEstudio(i).idRiesgoAmenazaEstudio
                    Me.lnkNivelAceptable.Visible = True
                    Me.lblIdNivelVerde.Text = ds.TblRiesgoAmenazaEstudio(i).idNivel
            End Select
            i = i + 1
        Next

        ' Passing the study and category to the report viewer's report limits the chart to this
        ' category.
        report = Me.rvReporteGraficaPerfileriesgoInherentePorCategoriaRiesgoNivel2.Report
        report.IdEstudio = idEstudio
        report.IdCategoriaRiesgo = idCategoriaRiesgo
    End Sub
    Protected Sub lnkNivelMuyAlto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelMuyAlto.Click
        ' The level id comes from the label filled for this colour during the first load.
        idNivel = CInt(Me.lblIdNivelRojo.Text)
        idRiesgoAmenazaEstudio = CInt(Me.lblIdRiesgoAmenazaEstudio.Text)
        Response.Redirect("PerfilRICategoriaRiesgoNivelTres.aspx?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&IdRiesgoAmenazaEstudio=" & idRiesgoAmenazaEstudio & "&IdNivel=" & idNivel & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

    Protected Sub lnkNivelAlto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelAlto.Click
        idNivel = CInt(Me.lblIdNivelAmarillo.Text)
        idRiesgoAmenazaEstudio = CInt(Me.lblIdRiesgoAmenazaEstudio.Text)
        Response.Redirect("PerfilRICategoriaRiesgoNivelTres.aspx?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&IdRiesgoAmenazaEstudio=" & idRiesgoAmenazaEstudio & "&IdNivel=" & idNivel & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub
    Protected Sub lnkNivelAceptable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkNivelAceptable.Click
        idNivel = CInt(Me.lblIdNivelVerde.Text)
        idRiesgoAmenazaEstudio = CInt(Me.lblIdRiesgoAmenazaEstudio.Text)
        Response.Redirect("PerfilRICategoriaRiesgoNivelTres.aspx?idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&IdRiesgoAmenazaEstudio=" & idRiesgoAmenazaEstudio & "&IdNivel=" & idNivel & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' idCategoriaRiesgo was restored from its label earlier in this postback's Page_Load.
        Response.Redirect("../Reportes/Etapa2/ReportePerfileriesgoInherentePorCategoriaRiesgoNivel2.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdEstudio=" & Me.lblIdEstudio.Text & "&IdCategoriaRiesgo=" & idCategoriaRiesgo & "&idUsuario=" & Request.Item("idUsuario"))
    End Sub

End Class
