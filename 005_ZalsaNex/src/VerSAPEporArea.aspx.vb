Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
''' <summary>
''' Web page for one study that lists its areas, shows the threats and risk values of the chosen
''' area in a color-coded grid with a footer of averages, and saves the auditor's opinion for that
''' area. It also advances menu step states depending on whether every area has an opinion.
''' </summary>
Public Class VerSAPEporArea
    Inherits BasePage
    Public idEmpresa As Integer
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean

    ''' <summary>
    ''' Number of areas with no saved opinion. LlenarDatosAreas counts it and ValidarEstados reads
    ''' it, so ValidarEstados only sees a real count when it runs after LlenarDatosAreas in the same
    ''' request. A new page instance is built for each request, so the count starts at zero every
    ''' time.
    ''' </summary>
    Dim AreassinOpinion As Integer = 0
    ''' <summary>
    ''' Row count and running totals, built up by gvListaAmenaza_RowDataBound for each data row
    ''' during one grid bind.
    ''' </summary>
    Dim TotalFilas As Integer = 0
    Dim TotalRiesgoInherente As Decimal = 0
    Dim TotalProteccionExistente As Decimal = 0
    Dim TotalRiesgoResidual As Decimal = 0
    Dim PromedioRiesgoInherente As Decimal = 0
    Dim PromedioProteccionExistente As Decimal = 0
    Dim PromedioRiesgoResidual As Decimal = 0


    ''' <summary>
    ''' On the first request this builds the menu and breadcrumb, loads the study and its areas,
    ''' checks step states and permissions, and deletes stale findings. On every request it then
    ''' reloads the ids from the labels, so postback handlers such as btnguardar_Click can use them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False


        If Not IsPostBack Then
            CType(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            CType(Me.Master, EncabezadoAudap).RutaPagina("040405020203", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"))

            ' Request values are checked only for Nothing. An id that is present but not numeric
            ' fails on the implicit conversion to Integer.
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            ' The study name and the area list load only when a study id arrives. Without one,
            ' AreassinOpinion stays zero for the ValidarEstados call below.
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosAreas(idEstudio)
            End If
            ' These labels keep their text across postbacks through view state, which is how the
            ' page remembers idEmpresa and idEstudio.
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio
            ValidarEstados()
            validarPermisos()
            EliminarHallazgosEscenariosqueYanoExisten()

            'Actualizamos el estado de los estudios terminados y que están en la tabla de opinión auditor.
            Dim audDaoOpinionAuditorControlInterno As New audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
            audDaoOpinionAuditorControlInterno.ActualizarEstudioAreaEnlaTablaOpinion(CInt(Request("idEstudio")))

        End If
        ' Runs on postbacks too, so the public id fields hold the values saved on the first load.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If
    End Sub
    ''' <summary>
    ''' Deletes findings using the first six characters of the "id" query value as the key. The same
    ''' key is used for the finding and opinion queries throughout this page.
    ''' </summary>
    Sub EliminarHallazgosEscenariosqueYanoExisten()
        Dim audDaoHallazgos As New audEjecutarAuditoria.audDaoHallazgos
        audDaoHallazgos.EliminarHallazgosdeEscenariosqueyanoExisten(Left(Request("id"), 6))
    End Sub
    ''' <summary>
    ''' Sends users with no profile for the company to the no-permissions page. It disables saving
    ''' for some profiles, or when the stage state EstadoE5 is "T".
    ''' </summary>
    Sub validarPermisos()
        Dim dao As New audDaoCierreEtapas
        Dim ds As DataSet = dao.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim ds2 As DataSet
        Dim dao2 As New DaoUsuario
        ds2 = dao2.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect(url) ends the response here, so the Rows(0) reads below run only when
        ' a profile row exists.
        If ds2.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' VB "Or" evaluates every operand, so both the profile table and the stage table must have
        ' at least one row, whatever the profile is.
        If ds2.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds2.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds2.Tables(0).Rows(0).Item("idPerfil") = 17 Or ds.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnguardar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Marks menu steps as finished ("T") and enables or disables option 04040503, depending on
    ''' whether any area lacks an opinion and on the highest finished step. It then rebuilds the
    ''' menu so the new states show on this response.
    ''' </summary>
    Sub ValidarEstados()
        Dim audDaoEstadosEtapas As New audEjecutarAuditoria.audDaoEstadosEtapas
        Dim ds As DataSet = audDaoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), CInt(Request("idEmpresa")))
        ' Branch taken when every area has an opinion and the highest finished step compares lower
        ' than the current page id.
        If AreassinOpinion = 0 And ds.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            Dim audDaoHallazgos As New audEjecutarAuditoria.audDaoHallazgos
            Dim dsH As DataSet = audDaoHallazgos.ConsultarHallazgos(Left(Request("id"), 6), CInt(Request("idEstudio")), "")
            Dim dsSiteMapDao As SiteMapDao = SiteMapDao.ObtenerInstancia()


            ' When findings exist, the step after this page is 04040503 and that option is
            ' enabled. With no findings, the step after it is 0404050401 and 04040503 is disabled.
            If dsH.Tables(0).Rows.Count > 0 Then
                dsSiteMapDao.ActualizarEstados(Request("idEmpresa"), CInt(Request("idEstudio")), "T", "040405020203", "04040503")
                dsSiteMapDao.ActivarOpcionMenu("04040503", Request("idEstudio"), True, "")

            ElseIf dsH.Tables(0).Rows.Count = 0 Then
                dsSiteMapDao.ActualizarEstados(Request("idEmpresa"), CInt(Request("idEstudio")), "T", "040405020203", "0404050401")
                dsSiteMapDao.ActivarOpcionMenu("04040503", Request("idEstudio"), False, "")

            End If

            CType(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        ElseIf AreassinOpinion > 0 Then
            Dim dsSiteMapDao As SiteMapDao = SiteMapDao.ObtenerInstancia()
            dsSiteMapDao.ActualizarEstados(Request("idEmpresa"), CInt(Request("idEstudio")), "T", "0404050201", "040405020203")
            CType(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If
    End Sub

    ''' <summary>
    ''' Loads the study's areas into the dropdown, marks each as having an opinion or not, and then
    ''' refreshes the grid, report, opinion text and step states for the first area.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEstudio As Integer)
        Dim daoEstudioArea As New DaoEstudioArea
        Dim audDaoOpinionAuditorControlInterno As New audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        Dim ds As DsEstudioArea = daoEstudioArea.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(CInt(Request("idEstudio")))
        Dim Ciclo As Integer = 0

        ' Each area costs one opinion query. An area counts as finished when at least one "P"
        ' opinion row exists for it. Otherwise AreassinOpinion goes up by one.
        For Each filaEstudioArea As DsEstudioArea.TblEstudioAreaRow In ds.TblEstudioArea.Rows
            Dim ds2 As DataSet = audDaoOpinionAuditorControlInterno.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", 0, 0, filaEstudioArea.idArea, "")
            If ds2.Tables(0).Rows.Count > 0 Then
                Ciclo = Ciclo + 1
                filaEstudioArea.seleccionado = True
            Else
                filaEstudioArea.seleccionado = False
                AreassinOpinion = AreassinOpinion + 1
            End If
            Ciclo = 0
        Next

        ' Builds the display text as "id-name - status". For example, area 12 "Compras" with an
        ' opinion becomes "12-Compras - " followed by the lblTerminadoM resource text.
        For Each filaEstudioArea As DsEstudioArea.TblEstudioAreaRow In ds.TblEstudioArea.Rows
            If filaEstudioArea.seleccionado = True Then
                filaEstudioArea.nombreArea = filaEstudioArea.idArea & "-" & filaEstudioArea.nombreArea & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
            Else
                filaEstudioArea.nombreArea = filaEstudioArea.idArea & "-" & filaEstudioArea.nombreArea & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
            End If
        Next

        ' After DataBind the dropdown selects its first item, so the calls below work on that
        ' area. btnguardar_Click restores the user's choice afterwards.
        drpAreas.DataSource = ds
        drpAreas.DataTextField = ds.TblEstudioArea.nombreAreaColumn.ColumnName
        drpAreas.DataValueField = ds.TblEstudioArea.idAreaColumn.ColumnName
        drpAreas.DataBind()

        ' These calls need drpAreas to be bound first, because each one reads
        ' drpAreas.SelectedValue.
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Shows the saved opinion of the selected area, trimmed, or an empty box when no area is
    ''' selected or no opinion exists.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        If drpAreas.SelectedValue = "" Then
            txtopinionAuditor.Text = ""
            Exit Sub
        End If
        Dim audDaoOpinionAuditorControlInterno As New audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        Dim ds As DataSet = audDaoOpinionAuditorControlInterno.ConsultaropinionControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", 0, 0, drpAreas.SelectedValue, "")

        If ds.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Trim(ds.Tables(0).Rows(0).Item("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Binds the threat grid for the selected area. Binding fires gvListaAmenaza_RowDataBound once
    ''' per row and then once for the footer.
    ''' </summary>
    Private Sub MostrarAmenazas()
        Dim daoEstudioAmenazaControl As New DaoEstudioAmenazaControl
        Dim dt As DataTable = daoEstudioAmenazaControl.ReporteProteccionExistenteYRiesgoResidualSAPEPorArea(Request("idEstudio"), drpAreas.SelectedValue).Tables(0)
        gvListaAmenaza.DataSource = dt
        gvListaAmenaza.DataBind()
        gvListaAmenaza.Visible = True

    End Sub

    ''' <summary>
    ''' The totals passed in do not enter the result. The footer average is read as
    ''' valorRiesgoInherente from the consolidated query for the study and the selected area. The
    ''' return type Integer rounds it to the nearest whole number, with ties going to even, so 2.5
    ''' gives 2. The query must return at least one row.
    ''' </summary>
    Public Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, Totalfilas As Integer) As Integer

        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorDependencia(Request("idEstudio"), drpAreas.SelectedValue)
        Return ds.Tables(0).Rows(0).Item("valorRiesgoInherente")
    End Function


    ''' <summary>
    ''' Same consolidated query as calculodepromedioriesgoinherente, returning the valorProteccion
    ''' column as a rounded Integer.
    ''' </summary>
    Public Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, Totalfilas As Integer) As Integer

        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorDependencia(Request("idEstudio"), drpAreas.SelectedValue)
        Return ds.Tables(0).Rows(0).Item("valorProteccion")

    End Function

    ''' <summary>
    ''' Same consolidated query, returning the valorriesgoresidual column as a rounded Integer.
    ''' </summary>
    Public Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, Totalfilas As Integer) As Integer

        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.ConsolidadoProteccionExistentePorDependencia(Request("idEstudio"), drpAreas.SelectedValue)


        Return ds.Tables(0).Rows(0).Item("valorriesgoresidual")
    End Function
    ''' <summary>
    ''' Looks up the color name for an inherent-risk value in the company's scale. The footer
    ''' matches the result against "rojo", "amarillo", "naranja" and "verde".
    ''' </summary>
    Public Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim daoEstudioAmenaza As New DaoEstudioAmenaza
        Dim ds As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("colorNivel").ToString
    End Function

    ''' <summary>
    ''' Residual-risk color comes from the pair of inherent risk and protection, not from one value,
    ''' and does not depend on the company.
    ''' </summary>
    Public Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0).Item("colorNivelRR").ToString
    End Function

    Public Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim daoEstudioAmenaza As New DaoEstudioAmenaza
        Dim ds As DataSet = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString
    End Function

    Public Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function

    Public Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        Dim daoEstudioAmenaza As New DaoEstudioAmenaza
        Dim ds As DataSet = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0).Item("proteccionExistente").ToString

    End Function


    ''' <summary>
    ''' Returns the residual-risk value as text, from the same pair lookup used for its color and
    ''' description.
    ''' </summary>
    Public Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim audDaoConsolidadoProteccionExistente As New audEjecutarAuditoria.audDaoConsolidadoProteccionExistente
        Dim ds As DataSet = audDaoConsolidadoProteccionExistente.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString
    End Function


    ''' <summary>
    ''' Colors the inherent-risk cell (3) and the residual-risk cell (8) of each data row, and adds
    ''' up totals. The footer comes after all data rows, where it fills in averages with their
    ''' colors and texts.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim lblColorRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim lblColorRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)
            Dim colorTextoTI As String = lblColorRI.Text
            Dim colorTextoTR As String = lblColorRR.Text

            ' The color names come from hidden labels in the row template. Any value other than
            ' the four names leaves the cell with its default colors.
            Select Case (colorTextoTI)

                Case "rojo" 'rojo.
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo" 'amarillo.
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja" 'Naranja.
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde" 'verde.
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White

            End Select

            Select Case (colorTextoTR)

                Case "rojo" 'rojo.
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo" 'amarillo.
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja" 'Naranja.
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde" 'verde.
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White

            End Select

        End If



        ' Adds this row's values to the running totals. The footer does not read these totals; its
        ' averages come from the database.
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            TotalRiesgoInherente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente"))
            TotalProteccionExistente += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion")) ' VALOR PROTECCION CORRECTO 
            TotalRiesgoResidual += Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion"))
            TotalFilas = TotalFilas + 1

        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then


            e.Row.Cells(1).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))

            ' Cell 2 keeps the rounded average as text and is parsed back with CInt for each later
            ' lookup. So it must hold a whole number before cells 3, 7 and 8 are computed.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)

            ' The color is set before the cell text is replaced, because the text overwrites cell
            ' 3 but keeps its colors.
            Dim colorTextoPRI As String = ColorpromedioRiesgoinherente(CInt(e.Row.Cells(2).Text))

            Select Case (colorTextoPRI)

                Case "rojo" 'rojo.
                    e.Row.Cells(3).BackColor = Drawing.Color.Red
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "amarillo" 'amarillo.
                    e.Row.Cells(3).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "naranja" 'Naranja.
                    e.Row.Cells(3).BackColor = Drawing.Color.Orange
                    e.Row.Cells(3).ForeColor = Drawing.Color.Black
                Case "verde" 'verde.
                    e.Row.Cells(3).BackColor = Drawing.Color.Green
                    e.Row.Cells(3).ForeColor = Drawing.Color.White

            End Select


            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(CInt(e.Row.Cells(2).Text))
            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            e.Row.Cells(6).Text = TextopromedioproteccionExistente(CInt(e.Row.Cells(5).Text))
            ' Residual risk is computed from the two footer averages in cells 2 and 5, not from
            ' the residual column of the rows.
            e.Row.Cells(7).Text = ValorRiesgoresidual(CInt(e.Row.Cells(2).Text), (CInt(e.Row.Cells(5).Text)))

            Dim colorTextoPRR As String = ColorpromedioRiesgoresidual(CInt(e.Row.Cells(2).Text), (CInt(e.Row.Cells(5).Text)))

            Select Case (colorTextoPRR)

                Case "rojo" 'rojo.
                    e.Row.Cells(8).BackColor = Drawing.Color.Red
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "amarillo" 'amarillo.
                    e.Row.Cells(8).BackColor = Drawing.Color.Yellow
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "naranja" 'Naranja.
                    e.Row.Cells(8).BackColor = Drawing.Color.Orange
                    e.Row.Cells(8).ForeColor = Drawing.Color.Black
                Case "verde" 'verde.
                    e.Row.Cells(8).BackColor = Drawing.Color.Green
                    e.Row.Cells(8).ForeColor = Drawing.Color.White

            End Select


            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(CInt(e.Row.Cells(2).Text), CInt(e.Row.Cells(5).Text))
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = Drawing.Color.DarkOrange

        End If

    End Sub


    ''' <summary>
    ''' Passes the study, company and area ids to the report shown in rvSemaforo. IdArea is set only
    ''' when an area is selected.
    ''' </summary>
    Private Sub MostrarSemaforo()


        Dim Reporte As Com.Alvozo.Reportes.ReporteGraficaProteccionExistenteYRiesgoResidualSAPEPorArea = rvSemaforo.Report()
        If Not IsNothing(Request("IdEmpresa")) Then
            Reporte.IdEstudio = Request("idEstudio")
            Reporte.IdEmpresa = Request("IdEmpresa")
            If drpAreas.SelectedValue <> "" Then Reporte.IdArea = drpAreas.SelectedValue
            idEmpresa = Request("IdEmpresa")
        End If
    End Sub


    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/Etapa4/ReporteProteccionExistenteYRiesgoResidualSAPEPorArea.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

    End Sub

    ''' <summary>
    ''' Refreshes the grid, report and opinion for the newly chosen area, and hides any earlier save
    ''' message.
    ''' </summary>
    Protected Sub drpAreas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreas.SelectedIndexChanged
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()
        lblAreaSeleccionada.Text = ""
        lblExito.Visible = False
    End Sub


    ''' <summary>
    ''' Reads only the first study row, so CargarEstudio must return at least one row.
    ''' actualizarEstado is set to True when that study is not finished.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)
        Dim srv As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = srv.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa

        If Not ds.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If
    End Sub


    ''' <summary>
    ''' Saves the opinion text of the selected area as a "P" opinion of kind "AO" for the session
    ''' user. It then reloads everything and rechecks step states.
    ''' </summary>
    Protected Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        Dim audDaoOpinionAuditorControlInterno As New audEjecutarAuditoria.audDaoOpinionAuditorControlInterno
        If drpAreas.SelectedValue = "" Then Exit Sub


        ' LlenarDatosAreas rebinds the dropdown and resets the selection to the first item, so the
        ' chosen area is kept in this label and restored after the reload.
        lblAreaSeleccionada.Text = drpAreas.SelectedValue
        audDaoOpinionAuditorControlInterno.GuardarOpinionAuditorControlInterno(Left(Request("id"), 6), CInt(Request("idEstudio")), "P", 0, 0, CInt(drpAreas.SelectedValue), txtopinionAuditor.Text, "AO", CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        ' The reload recounts AreassinOpinion with the newly saved opinion, so ValidarEstados
        ' below can now take the all-areas-done branch.
        LlenarDatosAreas(CInt(Request("idEstudio")))
        ' This calls MostrarAmenazas, MostrarSemaforo and LlenarDatosOpinion again for the
        ' restored area, because the reload showed the first area.
        drpAreas.SelectedValue = lblAreaSeleccionada.Text
        MostrarAmenazas()
        MostrarSemaforo()
        LlenarDatosOpinion()
        lblExito.Text = String.Format(GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True

        ValidarEstados()

        'Actualizamos el estado de los estudios terminados y que están en la tabla de opinión auditor.
        audDaoOpinionAuditorControlInterno.ActualizarEstudioAreaEnlaTablaOpinion(CInt(Request("idEstudio")))


    End Sub
End Class
