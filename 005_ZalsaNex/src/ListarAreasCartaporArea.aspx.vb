Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Certificacion
Imports System.Web.UI.WebControls
Public Class ListarAreasCartaporArea
    Inherits BasePage
    ''' <summary>
    ''' Set from the IdEmpresa query value on the first load only; the methods below read the
    ''' company id from Request instead.
    ''' </summary>
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim EncabezadoAudap As EncabezadoAudap = Master

            Dim select1 As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")

            EncabezadoAudap.CargarMenu("0404", 8, select1, Request("idEstudio"), Request("IdEmpresa"))
            EncabezadoAudap.RutaPagina("040406030401", select1)
            If Not IsNothing(Request("IdEmpresa")) Then

                ObtenerNombresDeEstudioYEmpresa(Request("idEstudio"))
                idEmpresa = Request("IdEmpresa")
                ' The grid must be bound before ValidarEstados, which reads the lblRespondido
                ' texts that gvAreas_RowDataBound fills during DataBind.
                ConsultarAreasparaInforme()

                ValidarEstados()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Funcion que valida cambiar de estado a la auditoria para desbloquear el menu siguinte
    ''' </summary>
    Public Sub ValidarEstados()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim daoCartas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        ' The first row's "maximo" column, the highest finished step for this study and company,
        ' is compared below with the current page id.
        Dim dataMaxcod As DataSet = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        Dim servicio As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia
        With CType(Master, EncabezadoAudap)
            Dim select1 As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & _
              "&idEstudio=" & Request("idEstudio")
            Dim numlbl As Integer
            Dim dataint As DataSet
            Dim lbl As Label
            Dim rowGvchk As GridViewRow
            numlbl = 0
            ' NivelInforme is read from the first row of this result, and every state update below
            ' requires it to equal "AS".
            dataint = daoCartas.ConsultarNivelCartaEntrega(Request("id"))
            ' Counts the data rows still pending, matched by the same localized "No" text that
            ' RowDataBound writes, so the two places must use the same resource key.
            For Each rowGvchk In gvAreas.Rows()
                If rowGvchk.RowType = DataControlRowType.DataRow Then
                    lbl = rowGvchk.FindControl("lblRespondido")
                    If lbl.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo")) Then
                        numlbl = numlbl + 1
                    End If
                End If
            Next

            ' With every area answered and the highest finished step still below the current id,
            ' the step is marked "T" and the next step's code is passed ("0404060401" or
            ' "0404070401"). And evaluates both sides, so the maximo row must exist even when
            ' areas are pending.
            If numlbl = 0 And dataMaxcod.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                ' Only the "040406" and "040407" prefixes at level "AS" change states, and any
                ' other prefix or level leaves them as they are.
                If Left(Request("id"), 6) = "040406" And dataint.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then
                    servicio.ActualizarEstados(CInt(Request("idEmpresa")), _
                                                CInt(Request("idEstudio")), "T", _
                                                "040406030401", "0404060401")
                ElseIf Left(Request("id"), 6) = "040407" And dataint.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then

                    servicio.ActualizarEstados(CInt(Request("idEmpresa")), _
                                             CInt(Request("idEstudio")), "T", _
                                             "040407030401", "0404070401")
                End If
                ' Reloads the menu so that it reflects any state just written.
                .CargarMenu("0404", 8, select1, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
            ElseIf numlbl > 0 Then
                If Left(Request("id"), 6) = "040406" And dataint.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then

                    servicio.ActualizarEstados(CInt(Request("idEmpresa")), _
                                                 CInt(Request("idEstudio")), "T", _
                                                 "040406030401", "040406030401")
                ElseIf Left(Request("id"), 6) = "040407" And dataint.Tables(0).Rows(0).Item("NivelInforme") = "AS" Then

                    servicio.ActualizarEstados(CInt(Request("idEmpresa")), _
                                             CInt(Request("idEstudio")), "T", _
                                             "040407030401", "040407030401")
                End If
                .CargarMenu("0404", 8, select1, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
            End If

        End With
    End Sub
    ''' <summary>
    ''' Obtiene y establece los textos de las etiquetas que contienen el nombre del estudio y de la empresa.
    ''' </summary>
    ''' <param name="idEstudio">Identificador del estudio del contrato</param>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)

        Dim servicioESG As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = servicioESG.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

    End Sub

    Private Sub ConsultarAreasparaInforme()
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim data As DataSet

        data = dao.ConsultarAreasParaInforme(Request("idEstudio"), Left(Request("id"), 6), "")
        If data.Tables(0).Rows.Count > 0 Then
            gvAreas.DataSource = data.Tables(0)
            gvAreas.DataBind()
            gvAreas.Visible = True
        Else
            gvAreas.Visible = False
        End If
    End Sub

    Protected Sub gvAreas_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvAreas.RowCommand
        Try
            ' "EDITAR" opens the delivery-letter page for one area, passing the row's
            ' CommandArgument as idEstudioArea along with the ids from this request.
            If e.CommandName = "EDITAR" Then
                Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE5/CartadeEntrega.aspx?idEmpresa=" & Request("idEmpresa") & _
                                  "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & _
                                  "&id=" & Request("id") & "&idEstudioArea=" & e.CommandArgument)

            End If
        Catch ex As ExceptionLogicaNegocio
        End Try
    End Sub
    Protected Sub gvAreas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvAreas.RowDataBound


        ' Runs once per data row during DataBind and sets the "answered" and "action" labels that
        ' ValidarEstados later counts.
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim lblIdEstudArea As Label = e.Row.FindControl("lblEstudioareaSeleccionada")
            Dim lblRespondido As Label = e.Row.FindControl("lblRespondido")
            Dim lblAccion As Label = e.Row.FindControl("lblAccionHacer")

            Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
            ' The letter level is queried again for every row, and its first row's NivelInforme
            ' selects which letter data is read.
            Dim dataNIvelCarta As DataSet = dao.ConsultarNivelCartaEntrega(Request("id"))

            ' The hidden lblEstudioareaSeleccionada label must hold an integer for CInt. Only the
            ' first row of the result decides the labels.
            Dim data As DataSet = dao.ConsultardatosGeneralCartaEntrega(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), 0, CInt(lblIdEstudArea.Text), dataNIvelCarta.Tables(0).Rows(0).Item("NivelInforme"), "")

            If data.Tables(0).Rows.Count > 0 Then
                ' A missing row or a null EstadoInforme means not answered, and the labels are set
                ' to "No" and "Redactar".
                If data.Tables(0).Rows(0).Item("EstadoInforme") Is DBNull.Value Then
                    lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                    lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "Redactar"))

                ElseIf data.Tables(0).Rows(0).Item("EstadoInforme") IsNot DBNull.Value Then
                    ' State 1 counts as answered only once periodoRevisado is set. State 2 counts
                    ' only once ValidadorInforme is set. Any other state leaves the labels as they
                    ' were, so such a row is not counted as pending.
                    If data.Tables(0).Rows(0).Item("EstadoInforme") = 1 Then
                        If data.Tables(0).Rows(0).Item("periodoRevisado") IsNot DBNull.Value Then
                            lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
                            lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEditar"))

                        Else
                            lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                            lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "Redactar"))
                        End If


                    ElseIf data.Tables(0).Rows(0).Item("EstadoInforme") = 2 Then
                        If data.Tables(0).Rows(0).Item("ValidadorInforme") IsNot DBNull.Value Then
                            lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
                            lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEditar"))

                        Else
                            lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                            lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "Redactar"))
                        End If

                    End If
                End If
            ElseIf data.Tables(0).Rows.Count = 0 Then
                lblRespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                lblAccion.Text = String.Format(GetGlobalResourceObject("Idioma", "Redactar"))

            End If
        End If
    End Sub

End Class
