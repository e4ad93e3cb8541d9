Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Web.UI.WebControls


Partial Public Class EvaluarExactitud
    Inherits BasePage

    ''' <summary>
    ''' Runs on every request. On the first load, the query-string ids are copied, HTML-encoded,
    ''' into labels that the other methods read, and the user's profile is looked up. The controls
    ''' are then loaded in order. CargarSitio must come before CargarAmenazas, which reads
    ''' drpSitio.SelectedValue. EvaluaryGenerarHallazgos runs before the results and finding loaders
    ''' so they show the rows it has just saved.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Server.HtmlEncode(Request("IdEstudio"))
            End If
            ' The label text is converted to the Integer parameter, so a non-numeric idEstudio
            ' raises a conversion error here.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)
            Dim daocuser As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
            Dim dtsPerfil As DataSet

            ' The profile is found by the session user and the company, and only the first row's
            ' idPerfil is kept; an empty result raises an error on the next line.
            dtsPerfil = daocuser.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)
            lblIdPerfil.Text = dtsPerfil.Tables(0).Rows(0)("idPerfil")

            ' The order matters: each loader after CargarSitio binds from the dropdown values set
            ' by the ones before it.
            CargarSitio()
            CargarAmenazas()
            CargarCifra()
            EvaluaryGenerarHallazgos()
            CargarResultadosEvaluacion()
            CargarHallazgoAuditoriaporSitioyAmenaza()

            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same id triple is appended to every menu link so the target pages receive the
            ' company, user and study.
            Dim urlConParametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            master.CargarMenu("0404", 6, urlConParametros, lblIdEstudio.Text, lblIdEmpresa.Text)
            master.RutaPagina("0404070702", urlConParametros)
        End If
        ' Called outside the IsPostBack check, so the stage-state check and possible menu reload
        ' also happen on every dropdown or button postback.
        ValidarEstado()
    End Sub

    ''' <summary>
    ''' Compares the highest finished step of the study with Request("id"). Only when that maximum
    ''' is lower are the states rewritten, so revisiting a stage that is already past leaves them
    ''' alone. Which end code is written, and whether the menu option is turned on, depends on
    ''' whether any finding exists for the stage.
    ''' </summary>
    Sub ValidarEstado()
        Dim maximoterminado As DataSet
        Dim hallazgos As DataSet

        Dim daoes As New audEjecutarAuditoria.audDaoEstadosEtapas
        maximoterminado = daoes.ConsultarMaximopasoTerminadoDesarrolloAuditorias(lblIdEstudio.Text, lblIdEmpresa.Text)

        Dim daopc As New audEjecutarAuditoria.audDaoHallazgos
        ' Left(..., 6) takes the stage prefix of the id; for example, an id of "0404070702" gives
        ' "040407". The same prefix is used everywhere the stage is queried or saved.
        hallazgos = daopc.ConsultarDatosHallazgos(Left(Request("id"), 6), Request("idEstudio"), "", "", "", "", "", "")

        If maximoterminado.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim dao As New Core.Seguridad.Dao.SiteMapDao
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            Dim urlConParametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            ' The two branches cover Count > 0 and Count = 0, so exactly one of them runs. One
            ' sets the end code "0404070203" and enables that option; the other sets the end code
            ' "0404070204" and disables it.
            If hallazgos.Tables(0).Rows.Count > 0 Then
                dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070202", "0404070203")
                dao.ActivarOpcionMenu("0404070203", lblIdEstudio.Text, True, "")
            ElseIf hallazgos.Tables(0).Rows.Count = 0 Then
                dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070202", "0404070204")
                dao.ActivarOpcionMenu("0404070203", lblIdEstudio.Text, False, "")
            End If
            ' The menu is rebuilt after the states change so the enabled or disabled option is
            ' reflected in the same response.
            master.CargarMenu("0404", 8, urlConParametros, lblIdEstudio.Text, lblIdEmpresa.Text)
        End If
    End Sub


    ''' <summary>
    ''' Runs in two passes. First, one in-memory evaluation row is built for each site and threat
    ''' pair that has answers, holding its score, percentage, range and finding text. Second, each
    ''' row is saved, a finding is created or removed according to the percentage, and the stage
    ''' states are moved forward.
    ''' </summary>
    Sub EvaluaryGenerarHallazgos()
        'consultar sitios - amenazas - cifrapor,idsitioseleccionado,idestudioamenaza 
        'para cada uno de estos
        'consultar valor respuesta ok.
        'sumar valor respuesta 
        'multiplicar por 100 
        'nivel de exactitud ok


        Dim daoccp As New audEtapaSiete.audDaoCuestionario
        Dim daoeva As New audEjecutarAuditoria.audDaoEvaluacionCumplimiento
        Dim dsSitios As DataSet
        Dim dsamenazas As DataSet
        Dim dsCifras As DataSet
        Dim dsevaluacion As New LogicaNegocio.DsEvaluacionCumplimiento

        Dim dtsrangos As DataSet
        Dim contfilas As Integer = 0


        'consultar sitios


        Dim daosi As New audEjecutarAuditoria.DaoSitio
        ' When the profile is 17, the session user's id is passed as the last argument of the site
        ' query; otherwise an empty string is passed. CargarSitio builds the same value, so the
        ' dropdown and the evaluation work on the same site list.
        Dim validaPerfil As String = IIf(lblIdPerfil.Text = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")
        dsSitios = daosi.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(lblIdEstudio.Text, Left(Request("id"), 6), "", validaPerfil)


        For Each drSitio As DataRow In dsSitios.Tables(0).Rows

            dsamenazas = daoccp.AmenazaPorSitio(lblIdEmpresa.Text, lblIdEstudio.Text, drSitio("idSitioSeleccionado"))

            For Each draamenaza As DataRow In dsamenazas.Tables(0).Rows

                dsCifras = daoccp.CifraPorAmenaza(lblIdEmpresa.Text, lblIdEstudio.Text, draamenaza("idSitioSeleccionado"), draamenaza("idEstudioAmenaza"))
                ' Pairs with no answers are skipped, so no row is created for them and the maximum
                ' score below is never zero.
                If dsCifras.Tables(0).Rows.Count = 0 Then Continue For


                '************************************************************
                'activate this script for Calculate the percentil the evaluation
                'for each Sitio y Amenaza 
                '***************************************************************
                'consultar datos para tabla evaluacion.
                dsevaluacion.TblEvaluacionCumplimiento.AddTblEvaluacionCumplimientoRow(dsevaluacion.TblEvaluacionCumplimiento.NewTblEvaluacionCumplimientoRow)


                dsevaluacion.TblEvaluacionCumplimiento(contfilas).idSitioSeleccionado = CInt(drSitio("idSitioSeleccionado"))
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).idEstudioAmenaza = CInt(draamenaza("idEstudioAmenaza"))

                ' Each answer counts for at most 5 points; for example, 4 answers give a maximum
                ' of 20.
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).puntajeMaximoposible = CDec(dsCifras.Tables(0).Rows.Count * 5)
                ' Sums valorRespuesta over the pair's answers; for example, answers of 5, 4, 3 and
                ' 3 give 15.
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).puntajeobtenido = CInt(dsCifras.Tables(0).Compute("Sum(valorRespuesta)", "").ToString)
                ' The percentage is obtained divided by maximum, times 100, rounded to two
                ' decimals through the currency format and converted back to Decimal. With 15 of
                ' 20 this gives 0.75 × 100 = 75.00.
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento = CDec(String.Format("{0:C2}", CDec(dsevaluacion.TblEvaluacionCumplimiento(contfilas).puntajeobtenido / dsevaluacion.TblEvaluacionCumplimiento(contfilas).puntajeMaximoposible) * 100))


                'consultar rango de criterio
                If dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento > 80 And dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento <= 100 Then
                    dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje = 1
                ElseIf dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento > 60 And dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento <= 80 Then
                    dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje = 2
                ElseIf dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento > 40 And dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento <= 60 Then
                    dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje = 3
                ElseIf dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento > 20 And dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento <= 40 Then
                    dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje = 4
                ElseIf dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento >= 0 And dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento <= 20 Then
                    dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje = 5
                End If

                dsevaluacion.TblEvaluacionCumplimiento(contfilas).idEtapa = Left(Request("id"), 6)

                ' Only the first row of the range lookup is used, for the protection and
                ' residual-risk descriptions.
                dtsrangos = daoeva.ConsultarDatosporidRangoPorcentaje(dsevaluacion.TblEvaluacionCumplimiento(contfilas).idRangoPorcentaje)
                ' The text is built as localized "label: value" pairs joined by ", ": site id,
                ' threat id and description, percentage, then the two range descriptions.
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).descripcionHallazgo = String.Format(GetGlobalResourceObject("idioma", "idSitio")) & ": " & dsevaluacion.TblEvaluacionCumplimiento(contfilas).idSitioSeleccionado & ", " & String.Format(GetGlobalResourceObject("idioma", "lblAmenaza")) & ": " & draamenaza("idAmenaza") & " - " & draamenaza("descripcionAmenaza") & ", " & String.Format(GetGlobalResourceObject("idioma", "PorcentajeExactitud")) & ": " & dsevaluacion.TblEvaluacionCumplimiento(contfilas).porcentajeCumplimiento & ", " & String.Format(GetGlobalResourceObject("idioma", "pe")) & ": " & dtsrangos.Tables(0).Rows(0)("descripcionProteccionexistente") & ", " & String.Format(GetGlobalResourceObject("idioma", "rr")) & ": " & dtsrangos.Tables(0).Rows(0)("descripcionRiesgoResidual")
                ' Passed through as strings; see CausaHallazgo for the format of the result.
                dsevaluacion.TblEvaluacionCumplimiento(contfilas).CausasHallazgo = CausaHallazgo(drSitio("idSitioSeleccionado"), draamenaza("idAmenaza"))

                contfilas += 1
            Next

        Next

        Dim daohallazgo As New audEjecutarAuditoria.audDaoHallazgos

        Dim dtshallazgo As DataSet

        '************************************************************
        'end section for Calculate the percentil the evaluation
        'for each Sitio y Amenaza 
        '***************************************************************
        Try

            ' An ExceptionLogicaNegocio thrown anywhere in this block ends it without being
            ' reported. Rows saved before the failure stay saved, and the state update at the end
            ' is skipped.
            Dim existenhallazgos = False

            For Each drEva As LogicaNegocio.DsEvaluacionCumplimiento.TblEvaluacionCumplimientoRow In dsevaluacion.TblEvaluacionCumplimiento.Rows
                'guardar evaluacion 

                daoeva.GuardarEvaluacion(drEva)
                'consultar hallazgos

                dtshallazgo = daohallazgo.ConsultarHallazgosporSitioyAmenaza(drEva.idSitioSeleccionado, lblIdEstudio.Text, Left(Request("id"), 6), drEva.idEstudioAmenaza)

                ' A percentage above 80 removes any existing finding for the pair. A percentage of
                ' 80 or less saves a finding of type "PS" with the user id from the query string.
                ' Above 80 with no existing finding, nothing is done.
                If drEva.porcentajeCumplimiento > 80 And dtshallazgo.Tables(0).Rows.Count > 0 Then
                    daohallazgo.EliminarHallazgoPruebas(drEva.idSitioSeleccionado, drEva.idEstudioAmenaza, CInt(lblIdEstudio.Text), Left(Request("id"), 6))
                ElseIf drEva.porcentajeCumplimiento <= 80 Then
                    daohallazgo.GuardarHallazgoPruebas(drEva.idEstudioAmenaza, CInt(lblIdEstudio.Text), drEva.idSitioSeleccionado, drEva.descripcionHallazgo, "PS", Left(Request("id"), 6), drEva.CausasHallazgo, CInt(Request("idUsuario")))
                    existenhallazgos = True
                End If

            Next

            'funcio para modificar estados
            'funcio para consultar ultimo estado
            Dim dao As New Core.Seguridad.Dao.SiteMapDao
            ' The last finished menu code is used as a lower bound, so the states are never moved
            ' back behind a step already reached.
            Dim ultimoestado As String = dao.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)

            If existenhallazgos Then
                ' This is a string comparison of codes of equal length. For example, a last state
                ' of "0404070203" is kept, because it sorts after "0404070202". Without findings
                ' the floor is "0404070204" instead.
                Dim ultimoEstadoConHallazgos As String = IIf(ultimoestado > "0404070202", ultimoestado, "0404070202")
                dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", ultimoEstadoConHallazgos)
            Else
                Dim ultimoEstadoSinHallazgos As String = IIf(ultimoestado > "0404070204", ultimoestado, "0404070204")
                dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "0404070201", ultimoEstadoSinHallazgos)
            End If


        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
        End Try

    End Sub

    ''' <summary>
    ''' Joins the motives for a site and threat as "Numero) Motivo" separated by ", ", then trims
    ''' the final ", ". For example, rows (1, "A") and (2, "B") give "1) A, 2) B". When there are no
    ''' rows, an empty string is returned.
    ''' </summary>
    Private Function CausaHallazgo(ByVal idSitio As String, ByVal idAmenaza As String) As String

        Dim Motivo As String = ""
        Dim daocausas As New audEtapaSiete.audDaoCuestionario
        Dim dtsmotivo As DataSet

        dtsmotivo = daocausas.HallazgoMotivo(lblIdEmpresa.Text, lblIdEstudio.Text, idSitio, idAmenaza)
        For Each drMotivo As DataRow In dtsmotivo.Tables(0).Rows
            Motivo = Motivo & drMotivo("Numero") & ") " & drMotivo("Motivo") & ", "
        Next

        If Motivo <> "" Then
            Motivo = Left(Motivo, Len(Motivo) - 2)
        End If

        Return Motivo
    End Function


    ''' <summary>
    ''' Shows only the first finding for the selected site, threat and stage, HTML-encoded; with no
    ''' finding, both labels are cleared.
    ''' </summary>
    Private Sub CargarHallazgoAuditoriaporSitioyAmenaza()

        Dim dao As New audEjecutarAuditoria.audDaoHallazgos
        Dim dtsHallazgos As DataSet

        dtsHallazgos = dao.ConsultarHallazgosporSitioyAmenaza(drpSitio.SelectedValue, lblIdEstudio.Text, Left(Request("id"), 6), drpAmenaza.SelectedValue)
        If dtsHallazgos.Tables(0).Rows.Count > 0 Then
            lblHallazgoAuditoria.Text = String.Format(GetGlobalResourceObject("idioma", "lblHallazgo"))
            lblDescribeHallazgo.Text = Server.HtmlEncode(Convert.ToString(dtsHallazgos.Tables(0).Rows(0)("descripcionHallazgo")))
        Else
            lblHallazgoAuditoria.Text = ""
            lblDescribeHallazgo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads the study through the service locator and shows the first row's study and company
    ''' names, HTML-encoded.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim estudio As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim servicioSGR As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicioSGR = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicioSGR.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = Server.HtmlEncode(estudio.TblEstudio(0).nombreEstudio)
        lblNombreEmpresa.Text = Server.HtmlEncode(estudio.TblEstudio(0).nombreEmpresa)
    End Sub

    ''' <summary>
    ''' Uses the same site query and profile filter as EvaluaryGenerarHallazgos. The dropdown value
    ''' is idSitioSeleccionado, which the other loaders pass back to their queries.
    ''' </summary>
    Private Sub CargarSitio()
        Dim dtsSitios As DataSet
        Dim dao As New audEjecutarAuditoria.DaoSitio

        Dim validaPerfil As String = IIf(lblIdPerfil.Text = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")
        dtsSitios = dao.ConsultarSitioSeleccionadosCheckListEnEstadoTerminado(lblIdEstudio.Text, Left(Request("id"), 6), "", validaPerfil)

        drpSitio.DataSource = dtsSitios.Tables(0)
        drpSitio.DataTextField = "nombresitio"
        drpSitio.DataValueField = "idSitioSeleccionado"
        drpSitio.DataBind()
    End Sub
    Private Sub CargarAmenazas()
        Dim daoccp As New audEtapaSiete.audDaoCuestionario
        Dim dtsamenaza As DataSet
        ' Reads the site currently selected, so it must run after drpSitio is bound. The dropdown
        ' value is idEstudioAmenaza, which later queries take as the threat key.
        dtsamenaza = daoccp.AmenazaPorSitio(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.SelectedValue)

        drpAmenaza.DataSource = dtsamenaza.Tables(0)
        drpAmenaza.DataTextField = "nombreAmenaza"
        drpAmenaza.DataValueField = "idEstudioAmenaza"
        drpAmenaza.DataBind()
    End Sub

    ''' <summary>
    ''' Answer codes in the texto column are replaced by localized strings in the DataTable before
    ''' binding. "N" maps to the "NS" resource, and any other code is shown unchanged.
    ''' </summary>
    Public Sub CargarCifra()
        Dim daoccp As New audEtapaSiete.audDaoCuestionario
        Dim dtscifra As DataSet
        dtscifra = daoccp.CifraPorAmenaza(lblIdEmpresa.Text, lblIdEstudio.Text, drpSitio.SelectedValue, drpAmenaza.SelectedValue)
        For Each drRespuesta As DataRow In dtscifra.Tables(0).Rows
            Select Case drRespuesta("texto")
                Case "S"
                    drRespuesta("texto") = GetGlobalResourceObject("Idioma", "S")
                Case "CS"
                    drRespuesta("texto") = GetGlobalResourceObject("Idioma", "CS")
                Case "SAV"
                    drRespuesta("texto") = GetGlobalResourceObject("Idioma", "SAV")
                Case "N"
                    drRespuesta("texto") = GetGlobalResourceObject("Idioma", "NS")
            End Select
        Next
        gvCifra.DataSource = dtscifra.Tables(0)
        gvCifra.DataBind()

        gvCifra.Visible = True
    End Sub

    Public Sub CargarResultadosEvaluacion()
        Dim dao As New audEjecutarAuditoria.audDaoEvaluacionCumplimiento
        Dim dts As DataSet

        ' Shows the evaluation rows that EvaluaryGenerarHallazgos saved for the selected site,
        ' threat and stage.
        dts = dao.ConsultarEvaluacionPorSitioyamenaza(drpSitio.SelectedValue, drpAmenaza.SelectedValue, Left(Request("id"), 6), "")

        gvResultadosEvaluacion.DataSource = dts

        gvResultadosEvaluacion.DataBind()
        gvResultadosEvaluacion.Visible = True
    End Sub


    Protected Sub drpSitio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpSitio.SelectedIndexChanged
        ' The threats are rebound first because the three loaders after it read
        ' drpAmenaza.SelectedValue.
        CargarAmenazas()
        CargarCifra()
        CargarResultadosEvaluacion()
        CargarHallazgoAuditoriaporSitioyAmenaza()
    End Sub

    Protected Sub drpAmenaza_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAmenaza.SelectedIndexChanged
        ' The site stays the same, so only the threat-dependent parts are reloaded.
        CargarCifra()
        CargarResultadosEvaluacion()
        CargarHallazgoAuditoriaporSitioyAmenaza()
    End Sub

    ''' <summary>
    ''' The hidden labels lblColorPE and lblColorRR hold color names that set the background of
    ''' cells 3 and 5. Green gets white text, and the other colors get black. A name not listed
    ''' leaves the cell with its default style.
    ''' </summary>
    Protected Sub gvResultadosEvaluacion_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvResultadosEvaluacion.RowDataBound
        'Change Row Color Based on Column Value  
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            Dim lblColorPE As Label
            lblColorPE = DirectCast(e.Row.FindControl("lblColorPE"), Label)

            Dim lblColorRR As Label
            lblColorRR = DirectCast(e.Row.FindControl("lblColorRR"), Label)

            Select Case lblColorPE.Text
                Case "rojo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(3).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = System.Drawing.Color.White
            End Select

            Select Case lblColorRR.Text
                Case "rojo"
                    e.Row.Cells(5).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(5).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(5).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(5).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(5).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(5).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(5).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(5).ForeColor = System.Drawing.Color.White
            End Select

        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Value 2 opens the evaluation results report. Value 3 opens the findings list and also
        ' passes the stage id. Any other value does nothing.
        Select Case drpReportes.SelectedValue

            Case 2
                Response.Redirect("~/Reportes/audEtapa7/ResultadoEvaluacion.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text _
                                  & "&idUsuario=" & Request("idUsuario"))

            Case 3
                Response.Redirect("~/Reportes/audEtapa6/ListaHallazgosEvaluacion.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text _
                                  & "&idUsuario=" & Request("idUsuario") & _
                "&id=" & Request("id"))

        End Select
    End Sub
End Class
