Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Horario
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.Localizador
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Page that lets the user choose one of three risk reports for a study and links to the auditor's
''' to-do notes. On first load it copies the company and study ids from the query string into labels
''' and shows the study and company names. It then builds the menu and breadcrumb from those ids and
''' colours the to-do button by whether any note is pending. Later clicks read the ids back from the
''' labels to build redirect URLs.
''' </summary>
Public Class SeleccionarReporteRI
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' The label text is converted implicitly to the Integer parameter, so a
                ' non-numeric IdEstudio raises an error here.
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            End If
            Dim Master As EncabezadoAudap = Me.Master
            ' This one query string feeds both the menu and the breadcrumb, so their links carry
            ' the same company, user and study.
            Dim datos As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            Master.CargarMenu("0404", 6, datos, lblIdEstudio.Text, lblIdEmpresa.Text)
            Master.RutaPagina("04040306", datos)
            ValidarsiExistenToDos()
        End If
    End Sub

    Private Sub ValidarsiExistenToDos()
        Dim existen As Boolean = False
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim ds As DataSet
        Dim daoPerfil As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        ' Only the first profile row is read below, so a user with no profile row for this company
        ' fails there.
        Dim dsPerfil As DataSet = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        '19 auditor lider
        '17 auditor

        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            'Si es un auditor sólo puede ver las notas del auditor
            ds = dao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            ' Other profiles get the supervisor query, which takes no user id, unlike the auditor
            ' query above.
            ds = dao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' The scan stops at the first note whose trimmed estado is "P".
        For Each dataRow As DataRow In ds.Tables(0).Rows
            Select Case Trim(dataRow("estado"))
                Case "P"
                    existen = True
                    Exit For
            End Select
        Next
        If existen Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            ' Green also covers the case where the query returns no notes at all.
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)
        Dim objSGR As ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio
        ds = objSGR.CargarEstudio(idEstudio)
        ' Both names come from the first TblEstudio row, so a study id with no row fails here.
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
    End Sub


    Protected Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' The three branches differ only in the VistaReporte number they pass.
        Select Case rblReporteRI.SelectedValue
            Case 1

                Response.Redirect("ListarElementosReporteRI.aspx?IdEstudio=" & lblIdEstudio.Text & "&VistaReporte=" & 1 & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

            Case 2

                Response.Redirect("ListarElementosReporteRI.aspx?IdEstudio=" & lblIdEstudio.Text & "&VistaReporte=" & 2 & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

            Case 3
                ' Reporte 3
                Response.Redirect("ListarElementosReporteRI.aspx?IdEstudio=" & lblIdEstudio.Text & "&VistaReporte=" & 3 & "&idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))

        End Select
    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' The id from the request is passed through unchanged, the same id that
        ' ValidarsiExistenToDos used to query the notes.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?" & "IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub


End Class
