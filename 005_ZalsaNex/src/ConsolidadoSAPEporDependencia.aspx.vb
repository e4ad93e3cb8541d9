Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao


''' <summary>
''' Page instance fields last only for one request, so the ids are rebuilt on each postback from the
''' hidden labels (see Page_Load), and the running totals start at zero for each grid binding.
''' </summary>
Public Class ConsolidadoSAPEporDependencia
    Inherits BasePage


    Public idEmpresa As Integer ' Id de la empresa 
    Public idEstudio As Integer ' Id del estudio 
    Public idEstudioCategoria As Integer ' Valor para Validar si esta Terminado el Estudio por categoria  
    Public actualizarEstado As Boolean
    ''' <summary>
    ''' Counters filled row by row in gvListaDependencias_RowDataBound, before the footer row is
    ''' bound.
    ''' </summary>
    Private TotalFilas As Integer = 0
    Private TotalRiesgoInherente As Decimal = 0
    Private TotalProteccionExistente As Decimal = 0
    Private TotalRiesgoResidual As Decimal = 0
    Private PromedioRiesgoInherente As Decimal = 0
    Private PromedioProteccionExistente As Decimal = 0
    Private PromedioRiesgoResidual As Decimal = 0
    ''' <summary>
    ''' On the first request it builds the menu, reads the ids, and loads the study names, the grid
    ''' and the saved opinion. On every request, postbacks included, it restores the ids, sets the
    ''' chart parameters, recomputes the step states and applies the permission check.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not IsPostBack Then

            ' Creación de la ruta de url para el menú
            Dim menuUrl As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            Dim mpLocal As EncabezadoAudap
            mpLocal = CType(Master, EncabezadoAudap)
            ' The menu is loaded before ValidarEstados runs, so ValidarEstados may load it a
            ' second time after it changes a step state.
            mpLocal.CargarMenu("0404", 8, menuUrl, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            mpLocal.RutaPagina("0404050402", menuUrl)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
            ' The grid and the opinion are only filled when a study id is present, so without
            ' IdEstudio the page shows no dependency rows.
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")


                'Obtener el Nombre de la empresa y del Estudio
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosDependencias()
                LlenarDatosOpinion()
            End If

            ' The labels keep their text across postbacks, so the ids are written here once and
            ' read back below on every later request.
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio
        End If


        ' An empty label leaves the field at its default of zero.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If
        'Mostrar Gráfica Comparativa Valor Riesgo Inherente versus Valor Riesgo Residual
        MostrarGraficaComparativaRIyRR()
        ValidarEstados()

        'call the procedure to perform the check
        validarPermisos()
    End Sub

    ''' <summary>
    ''' Disables the opinion save button depending on the user's profile for this company and on the
    ''' state of stage 5 of the study.
    ''' </summary>
    Public Sub validarPermisos()

        Dim daoCierreEtapas As New audDaoCierreEtapas
        Dim estadosEtapas = daoCierreEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim permisos As DataSet

        'check the user
        Dim daoUser As New DaoUsuario
        ' Reads the profile of the logged-in user from the session object, so a request without a
        ' session entry fails at the cast.
        permisos = daoUser.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        If permisos.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect ends the response by default, so the Rows(0) reads below are only
            ' reached when at least one profile row exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked; the button is disabled for the two named
        ' profiles, for profile 17, or when EstadoE5 is "T", and is otherwise left as the markup
        ' sets it.
        If (permisos.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
            Or permisos.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
            Or permisos.Tables(0).Rows(0)("idPerfil") = 17) _
            Or estadosEtapas.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btnguardarOpinionAuditor.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Moves the page's steps in the site map to the "T" state depending on whether an auditor
    ''' opinion is stored, then reloads the menu so it shows the new states.
    ''' </summary>
    Public Sub ValidarEstados()

        Dim daoEstados As New audDaoEstadosEtapas()
        Dim tablaEstados As DataSet

        tablaEstados = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        Dim audDaoOpinionControlInterno As New audDaoOpinionAuditorControlInterno()
        Dim tablaOpinionAuditor As DataSet
        ' The opinion is looked up by the first six characters of the id query value together with
        ' the study id; the same key and fixed arguments are used in LlenarDatosOpinion and in the
        ' save handler, so all three read and write the same record.
        tablaOpinionAuditor = audDaoOpinionControlInterno.ConsultaropinionControlInterno(Strings.Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, "AO")
        Dim dao As SiteMapDao

        ' With an opinion saved and the highest finished step below the current id, the later pair
        ' of step codes is marked; with no opinion, the earlier pair is marked instead. Otherwise
        ' nothing changes.
        If tablaOpinionAuditor.Tables(0).Rows.Count > 0 And tablaEstados.Tables(0).Rows(0)("maximo") < Request("id") Then

            dao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050402", "0404050403")
            Dim mpLocal As EncabezadoAudap
            mpLocal = CType(Master, EncabezadoAudap)
            Dim menuUrl As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            mpLocal.CargarMenu("0404", 8, menuUrl, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        ElseIf tablaOpinionAuditor.Tables(0).Rows.Count = 0 Then

            dao = SiteMapDao.ObtenerInstancia
            dao.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050401", "0404050402")
            Dim mpLocal As EncabezadoAudap
            mpLocal = CType(Master, EncabezadoAudap)
            Dim menuUrl As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            mpLocal.CargarMenu("0404", 8, menuUrl, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        End If
    End Sub

    ''' <summary>
    ''' Obtener el Nombre de la empresa y del Estudio
    ''' </summary>
    ''' <param name="idEstudio">identificador del Estudio</param>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)


        'Obtener el Nombre de la empresa y del Estudio
        Dim audFachadaLogicaEstudio As ISistemaGestionRiesgosEtapaUno
        ' Gets the stage-one service through the service locator instead of creating a DAO
        ' directly.
        audFachadaLogicaEstudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As DsEstudio

        dsEstudio = audFachadaLogicaEstudio.CargarEstudio(idEstudio)


        ' Assumes the study exists; an empty TblEstudio makes the index (0) throw.
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        ' actualizarEstado is only ever set to True here; for a finished study it keeps its
        ' default of False.
        If dsEstudio.TblEstudio(0).terminado = False Then

            actualizarEstado = True
        End If

    End Sub

    ''' <summary>
    ''' Mostrar Gráfica Comparativa Valor Riesgo Inherente versus Valor Riesgo Residual
    ''' </summary>
    Private Sub MostrarGraficaComparativaRIyRR()

        ' The report viewer's report must be of this type, or DirectCast throws.
        Dim reporteIrVSRr As ReporteGraficaConsolidadoPEporDependencia = DirectCast(Me.rvSemaforo.Report, ReporteGraficaConsolidadoPEporDependencia)

        ' The study id is only assigned when IdEmpresa is present, so the report keeps its earlier
        ' parameters if that value is missing.
        If Not IsNothing(Request("IdEmpresa")) Then

            reporteIrVSRr.IdEstudio = CInt(Request("idEstudio"))
            reporteIrVSRr.IdEmpresa = CInt(Request("IdEmpresa"))
            idEmpresa = CInt(Request("IdEmpresa"))
        End If

    End Sub

    ''' <summary>
    ''' Loads one row per dependency. For each row it adds the finding list, the inherent-risk text
    ''' and colour, and the protection text, then binds the table to the grid.
    ''' </summary>
    Public Sub LlenarDatosDependencias()
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.ConsolidadoProteccionExistentePorDependencia(CInt(Request("idEstudio")), "")

        ' Se crean las variables con las que se realizaran los diferentes llamados a las consultas 
        Dim daoEstudioAmenaza As New DaoEstudioAmenaza
        Dim dsHallazgos As DataSet
        Dim dsRiesgoInherente As DataSet
        Dim dsRiesgoResidual As DataSet


        For Each fila As DataRow In ds.Tables(0).Rows
            'concatenar los hallazgos del tema 
            dsHallazgos = dao.AreasConHallazgosAuditoria(CInt(Request("idEstudio")), fila("idArea"))
            If dsHallazgos.Tables(0).Rows.Count > 0 Then
                Dim cantidadHallazgos As Integer = 1
                For Each fila2 As DataRow In dsHallazgos.Tables(0).Rows
                    ' Each finding id is followed by a line break and "- ", so the next id appears
                    ' as a new bullet.
                    fila("Hallazgo") = fila("Hallazgo") & fila2("idHallazgo") & vbNewLine & "- "
                    cantidadHallazgos += 1
                Next
                ' Strings.Trim drops the final space and the -1 drops the dash. Example: with an
                ' empty starting value and one finding H1, the text "H1"+CRLF+"- " is 6
                ' characters, the trimmed length is 5, and Left keeps 4, giving "H1"+CRLF.
                fila("Hallazgo") = Left(fila("Hallazgo"), Len(Trim(fila("Hallazgo"))) - 1)
            Else
                fila("Hallazgo") = ""
            End If

            'consultar el color y texto Riesgo Inherente
            dsRiesgoInherente = daoEstudioAmenaza.ConsultarColoryTextoRiesgoInherente(fila("valorRiesgoInherente"), CInt(Request("idEmpresa")))
            ' If the lookup returns several rows, the last row's text and colour win; with no
            ' rows, the columns keep the values from the first query.
            For Each filaRI As DataRow In dsRiesgoInherente.Tables(0).Rows
                fila("RiesgoInherente") = filaRI("descripcionRiesgoInherente")
                fila("colorNivel") = filaRI("colorNivel")
            Next


            'consultar el color y texto proteccion existente
            dsRiesgoResidual = daoEstudioAmenaza.ConsultarColoryTextoValorProteccionyRiesgoResidual(fila("valorProteccion"), CInt(Request("idEmpresa")))
            For Each filaRR As DataRow In dsRiesgoResidual.Tables(0).Rows
                fila("proteccionExistente") = filaRR("proteccionExistente")
            Next

        Next
        ' Binding fires RowDataBound for every row and then for the footer, and that handler
        ' depends on this order.
        gvListaDependencias.DataSource = ds.Tables(0)
        gvListaDependencias.DataBind()
        gvListaDependencias.Visible = True
    End Sub

    'Validar estado del Riesgo Inherente

    Protected Sub gvListaDependencias_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaDependencias.RowDataBound
        ' The colour words in the hidden labels lblColorRI and lblColorRR decide the fill of cells
        ' 3 and 8. Any other word leaves the default colours, and green gets white text so it
        ' stays readable.
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim lblRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)
            Dim estadoRI = lblRI.Text
            Select Case estadoRI
                Case "rojo"
                    e.Row.Cells(3).BackColor = Color.Red
                    e.Row.Cells(3).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Color.Yellow
                    e.Row.Cells(3).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Color.Orange
                    e.Row.Cells(3).ForeColor = Color.Black

                Case "verde"
                    e.Row.Cells(3).BackColor = Color.Green
                    e.Row.Cells(3).ForeColor = Color.White
            End Select


            Dim estadoRR = lblRR.Text
            Select Case estadoRR
                Case "rojo"
                    e.Row.Cells(8).BackColor = Color.Red
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Color.Yellow
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Color.Orange
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Color.Green
                    e.Row.Cells(8).ForeColor = Color.White
            End Select

        End If


        ' Calculo del total en las columna
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            ' Each value is rounded to 2 decimals before it is added, so the totals are sums of
            ' rounded values.
            TotalRiesgoInherente += System.Math.Round(Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente")), 2)
            TotalProteccionExistente += System.Math.Round(Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion")), 2)
            TotalRiesgoResidual += System.Math.Round(Convert.ToDecimal(DataBinder.Eval(e.Row.DataItem, "valorProteccion")), 2)
            TotalFilas = TotalFilas + 1

            'calculo de promedio y coloes para riesgo inherente 
        ElseIf e.Row.RowType = DataControlRowType.Footer Then

            e.Row.Cells(1).Text = String.Format((Me.GetGlobalResourceObject("Idioma", "Promedio")))
            ' The average comes back as an Integer, so the cell shows a whole number that the
            ' colour and text lookups below then convert back from text.
            e.Row.Cells(2).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)

            ' The cell text is converted to Integer to call this, so a non-numeric average would
            ' throw here.
            Dim colorPromedioRI = ColorpromedioRiesgoinherente(e.Row.Cells(2).Text)

            Select Case colorPromedioRI
                Case "rojo"
                    e.Row.Cells(3).BackColor = Color.Red
                    e.Row.Cells(3).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(3).BackColor = Color.Yellow
                    e.Row.Cells(3).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(3).BackColor = Color.Orange
                    e.Row.Cells(3).ForeColor = Color.Black

                Case "verde"
                    e.Row.Cells(3).BackColor = Color.Green
                    e.Row.Cells(3).ForeColor = Color.White
            End Select
            ' The level text replaces the cell content after the colour has been set on the same
            ' cell.
            e.Row.Cells(3).Text = TextopromedioRiesgoinherente(e.Row.Cells(2).Text)


            'calculo de promedio y coloes para Proteccion existente

            e.Row.Cells(5).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)
            e.Row.Cells(6).Text = TextopromedioproteccionExistente(e.Row.Cells(5).Text)

            'calculo de promedio y coloes para riesgo Residual
            e.Row.Cells(7).Text = ValorRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            Dim colorPromedioRR = ColorpromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)
            Select Case colorPromedioRR
                Case "rojo"
                    e.Row.Cells(8).BackColor = Color.Red
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(8).BackColor = Color.Yellow
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(8).BackColor = Color.Orange
                    e.Row.Cells(8).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(8).BackColor = Color.Green
                    e.Row.Cells(8).ForeColor = Color.White
            End Select
            e.Row.Cells(8).Text = TextopromedioRiesgoresidual(e.Row.Cells(2).Text, e.Row.Cells(5).Text)


            'cambio de color a letra
            e.Row.Cells(1).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(2).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(5).ForeColor = Drawing.Color.DarkOrange
            e.Row.Cells(7).ForeColor = Drawing.Color.DarkOrange
        End If
    End Sub

    'calculo del promedio de riesgo inherente

    Public Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer


        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.TotalPromedioConsolidadoProteccionExistentePorDependencia(CInt(Request("idEstudio")))
        Return ds.Tables(0).Rows(0)("valorRiesgoInherente")
    End Function

    'calculo del promedio de proteccion existente

    Public Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer

        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.TotalPromedioConsolidadoProteccionExistentePorDependencia(CInt(Request("idEstudio")))
        Return ds.Tables(0).Rows(0)("valorProteccion")
    End Function
    'calculo del promedio de riesgo residual
    Public Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer

        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.TotalPromedioConsolidadoProteccionExistentePorDependencia(CInt(Request("idEstudio")))
        Return ds.Tables(0).Rows(0)("valorriesgoresidual")
    End Function

    ''' <summary>
    ''' Returns the colour word for an inherent-risk value of this company; the first row is read,
    ''' so an empty result throws.
    ''' </summary>
    Public Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = dao.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0)("colorNivel").ToString
    End Function

    ''' <summary>
    ''' The residual colour depends only on the two averages, not on the company.
    ''' </summary>
    Public Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0)("colorNivelRR").ToString
    End Function

    ''' <summary>
    ''' Uses the same lookup as the colour function but returns the description column.
    ''' </summary>
    Public Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = dao.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0)("descripcionRiesgoInherente").ToString
    End Function

    Public Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0)("riesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Returns the residual value as text, ready to put straight into a grid cell.
    ''' </summary>
    Public Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim ds As DataSet
        ds = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return ds.Tables(0).Rows(0)("ValorriesgoResidual").ToString
    End Function

    ''' <summary>
    ''' Reads the protection description from the lookup that is also used for each grid row, so the
    ''' footer wording matches the rows.
    ''' </summary>
    Public Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        Dim dao As New DaoEstudioAmenaza
        Dim ds As DataSet
        ds = dao.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, CInt(Request("idEmpresa")))
        Return ds.Tables(0).Rows(0)("proteccionExistente").ToString
    End Function

    ''' <summary>
    ''' Shows the stored opinion without surrounding spaces, or an empty box when no opinion exists.
    ''' </summary>
    Private Sub LlenarDatosOpinion()
        Dim audDaoOpinionControlInterno As New audDaoOpinionAuditorControlInterno()
        Dim tablaOpinionAuditor As DataSet
        tablaOpinionAuditor = audDaoOpinionControlInterno.ConsultaropinionControlInterno(Strings.Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, "AO")

        If tablaOpinionAuditor.Tables(0).Rows.Count > 0 Then
            txtopinionAuditor.Text = Strings.Trim(tablaOpinionAuditor.Tables(0).Rows(0)("opinion").ToString)
        Else
            txtopinionAuditor.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Saves the textbox under the same key used by ValidarEstados, with the current user's id from
    ''' the session. Page_Load has already called ValidarEstados before this handler, so it is
    ''' called again here to see the newly saved opinion.
    ''' </summary>
    Protected Sub btnguardarOpinionAuditor_Click(sender As Object, e As EventArgs) Handles btnguardarOpinionAuditor.Click
        Dim audDaoOpinionControlInterno As New audDaoOpinionAuditorControlInterno()
        audDaoOpinionControlInterno.GuardarOpinionAuditorControlInterno(Strings.Left(Request("id"), 6), CInt(Request("idEstudio")), "G", 0, 0, 0, txtopinionAuditor.Text, "AO", CInt(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))

        ' The message text comes from the "idioma" global resource file.
        lblExito.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblExito"))
        lblExito.Visible = True
        ValidarEstados()
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Passes the company, study and user ids on to the printable report page.
        Response.Redirect("~/Reportes/audEtapa5/ReporteConsolidadoPEporDependencia.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
