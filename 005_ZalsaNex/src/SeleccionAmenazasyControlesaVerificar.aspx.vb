Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.Core.Security.Encryp
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Drawing
Imports System.Drawing.Color


Partial Public Class SeleccionAmenazasyControlesaVerificar
    Inherits BasePage
    ''' <summary>
    ''' Both ids come from the query string on the first request and are copied into lblIdEmpresa
    ''' and lblIdEstudio. They are read back from there on each postback, because page fields do not
    ''' survive between requests.
    ''' </summary>
    Public idEmpresa, idEstudio As Integer
    ''' <summary>
    ''' These running totals are filled by gvListaAmenaza_RowDataBound and read when the footer row
    ''' is bound. They start at zero for each request and are never reset, so they are correct only
    ''' for a single bind of the grid per request.
    ''' </summary>
    Dim TotalFilas As Integer = 0
    Dim TotalRiesgoInherente As Decimal = 0
    Dim TotalProteccionExistente As Decimal = 0
    Dim TotalRiesgoResidual As Decimal = 0
    ''' <summary>
    ''' The calculo functions store the exact Decimal quotient here but return it converted to
    ''' Integer.
    ''' </summary>
    Dim PromedioRiesgoInherente As Decimal = 0
    Dim PromedioProteccionExistente As Decimal = 0
    Dim PromedioRiesgoResidual As Decimal = 0
    ''' <summary>
    ''' This is set when a threat row is selected and, like the other fields, lasts only for the
    ''' current request.
    ''' </summary>
    Dim idEstudioAmenaza As Integer


    ''' <summary>
    ''' On the first request this builds the menu and breadcrumb, shows the study and company names,
    ''' fills the area list and the threat grid for the first area, and loads the controls of the
    ''' first threat. On every request it restores the ids from the labels and rechecks the stage
    ''' states.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ucErroresLN.Visible = False
        If Not IsPostBack Then

            Dim Master As EncabezadoAudap = Me.Master
            Dim idpagina = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            Master.CargarMenu("0404", 8, idpagina, Request("idEstudio"), Request("IdEmpresa"))

            Master.RutaPagina("0404060102", idpagina)

            If Not IsNothing(Request("IdEmpresa")) Then
                Me.idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                Me.idEstudio = Request("IdEstudio")
                obtenerNombreEmpresaAndEstudio(idEstudio)
                LlenarDatosAreas(idEstudio)
                ' Controls are loaded only when the first area has threats. The study-threat id is
                ' read from the label in row 0.
                If gvListaAmenaza.Rows.Count > 0 Then
                    Dim lblidEstudioAmenaza As Label
                    lblidEstudioAmenaza = gvListaAmenaza.Rows(0).FindControl("lblidEstudioAmenaza")
                    LlenarListaControles(CInt(lblidEstudioAmenaza.Text))
                End If
            End If
            lblIdEmpresa.Text = idEmpresa
            lblIdEstudio.Text = idEstudio

        End If

        ' On postbacks the ids come from the labels, not the query string. An empty label leaves
        ' the field at 0.
        If Not lblIdEmpresa.Text = "" Then
            idEmpresa = CInt(Me.lblIdEmpresa.Text)
        End If
        If Not lblIdEstudio.Text = "" Then
            idEstudio = CInt(Me.lblIdEstudio.Text)
        End If
        ' This runs on every request, postbacks included, so the stage check is repeated each
        ' time.
        validarEstados()
    End Sub

    ''' <summary>
    ''' This compares the highest finished step of the study with the query value "id". When that
    ''' step is lower, it passes "T" and the codes 0404060101 and 0404060103 to ActualizarEstados,
    ''' then reloads the menu so it reflects the new states.
    ''' </summary>
    Public Sub validarEstados()
        Dim dao As New audDaoEstadosEtapas
        Dim TablaMaximo As DataSet
        TablaMaximo = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' Rows(0) is read unconditionally, so the query must return at least one row. The
        ' comparison is late-bound between the database value and the query-string text.
        If TablaMaximo.Tables(0).Rows(0).Item("maximo") < Request("id") Then

            Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
            daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060101", "0404060103")
            Dim Master As EncabezadoAudap = Me.Master
            Dim idpagina = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            Master.CargarMenu("0404", 8, idpagina, Request("idEstudio"), Request("idEmpresa"))
        End If
    End Sub


    ''' <summary>
    ''' The study used here is taken from Request("idEstudio"), and the area text and value come
    ''' from identificadorNombre and idArea.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEstudio As Integer)
        Dim daoAreasE6yE7 As New audDaoAreasE6yE7
        Dim TblAreas = daoAreasE6yE7.AreasOrganizacionalesPruebasdeCumplimientoElegidas(Request("idEstudio"), "")
        drpAreas.DataSource = TblAreas
        drpAreas.DataTextField = "identificadorNombre"
        drpAreas.DataValueField = "idArea"
        drpAreas.DataBind()

        ' This must follow DataBind, because MostrarAmenazas filters by drpAreas.SelectedValue,
        ' which after binding is the first area's value.
        MostrarAmenazas()

    End Sub

    ''' <summary>
    ''' This loads the threats for the study and the selected area. DataBind raises RowDataBound for
    ''' each row, which colours cells and adds to the totals, and finally for the footer, which
    ''' shows the averages.
    ''' </summary>
    Private Sub MostrarAmenazas()
        Dim dao As New audDaoAmenazas
        Dim dt As DataTable
        dt = dao.AmenazasPruebasdeCumplimiento(Request("idEstudio"), drpAreas.SelectedValue).Tables(0)

        gvListaAmenaza.DataSource = dt
        gvListaAmenaza.DataBind()

        gvListaAmenaza.Visible = True
    End Sub

    ''' <summary>
    ''' The controls grid is bound to the DataSet returned for one study-threat id.
    ''' </summary>
    Protected Sub LlenarListaControles(ByVal idEstudioAmenaza As Integer)
        Dim dao As New audDaoControlesE6yE7
        Dim dt As DataSet

        dt = dao.ControlesporAmenazaconMayorFrecuenciadespuesdeEvaluar(idEstudioAmenaza)
        gvListaControles.DataSource = dt
        gvListaControles.DataBind()

        gvListaControles.Visible = True
    End Sub

    ''' <summary>
    ''' The total is divided by the row count and the exact Decimal is kept in the field, but the
    ''' returned Integer is rounded to nearest with ties to even. For example, 25 over 2 rows stores
    ''' 12.5 and returns 12, while 27 over 2 stores 13.5 and returns 14.
    ''' </summary>
    Function calculodepromedioriesgoinherente(ByVal TotalRiesgoInherente As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioRiesgoInherente = TotalRiesgoInherente / Totalfilas
        Return PromedioRiesgoInherente
    End Function

    Function calculodepromedioproteccionexistente(ByVal TotalPE As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioProteccionExistente = TotalPE / Totalfilas
        Return PromedioProteccionExistente
    End Function

    Function calculodepromedioriesgoresidual(ByVal TotalriesgoResidual As Decimal, ByVal Totalfilas As Integer) As Integer
        PromedioRiesgoResidual = TotalriesgoResidual / Totalfilas
        Return PromedioRiesgoResidual
    End Function

    ''' <summary>
    ''' This looks up the level row for a rounded inherent-risk average and the company in the query
    ''' string, and returns colorNivel. TextopromedioRiesgoinherente runs the same query and returns
    ''' descripcionRiesgoInherente. If no row matches, Rows(0) throws.
    ''' </summary>
    Function ColorpromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String

        Dim daoestudio As New DaoEstudioAmenaza
        Dim dt As DataSet

        dt = daoestudio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))

        Return dt.Tables(0).Rows(0).Item("colorNivel").ToString

    End Function

    ''' <summary>
    ''' This residual-level lookup is keyed by both rounded averages. This function,
    ''' TextopromedioRiesgoresidual and ValorRiesgoresidual each run the same query separately and
    ''' return colorNivelRR, riesgoResidual and ValorriesgoResidual respectively.
    ''' </summary>
    Function ColorpromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim dt As DataSet

        dt = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dt.Tables(0).Rows(0).Item("colorNivelRR").ToString
    End Function

    Function TextopromedioRiesgoinherente(ByVal PromedioRiesgoinherente As Integer) As String

        Dim daoestudio As New DaoEstudioAmenaza
        Dim dt As DataSet

        dt = daoestudio.ConsultarColoryTextoRiesgoInherente(PromedioRiesgoinherente, Request("idEmpresa"))

        Return dt.Tables(0).Rows(0).Item("descripcionRiesgoInherente").ToString

    End Function

    Function TextopromedioRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String

        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim dt As DataSet

        dt = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dt.Tables(0).Rows(0).Item("riesgoResidual").ToString
    End Function

    ''' <summary>
    ''' The protection description is looked up by the rounded protection average and the company in
    ''' the query string.
    ''' </summary>
    Function TextopromedioproteccionExistente(ByVal PromedioProteccion As Integer) As String
        Dim daoestudio As New DaoEstudioAmenaza
        Dim dt As DataSet

        dt = daoestudio.ConsultarColoryTextoValorProteccionyRiesgoResidual(PromedioProteccion, Request("idEmpresa"))

        Return dt.Tables(0).Rows(0).Item("proteccionExistente").ToString
    End Function



    Function ValorRiesgoresidual(ByVal PromedioRiesgoInherente As Integer, ByVal PromedioProteccion As Integer) As String
        Dim dao As New audDaoConsolidadoProteccionExistente
        Dim dt As DataSet

        dt = dao.valoresYColoresRiesgoResidual(PromedioRiesgoInherente, PromedioProteccion)
        Return dt.Tables(0).Rows(0).Item("ValorriesgoResidual").ToString
    End Function
    ''' <summary>
    ''' For data rows, cells 4 and 9 are coloured from the hidden labels lblColorRI and lblColorRR,
    ''' and the row values are added to the totals. For the footer row, the averages and their level
    ''' texts and colours are written into cells 3, 4, 6, 7, 8 and 9.
    ''' </summary>
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim ColorRI As Label = CType(e.Row.FindControl("lblColorRI"), Label)
            Dim ColorRR As Label = CType(e.Row.FindControl("lblColorRR"), Label)
            ' Only rojo, amarillo, naranja and verde change the cell. Verde gets white text, the
            ' others black, and any other value keeps the default colours.
            Select Case ColorRI.Text()
                Case "rojo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.White
            End Select

            Select Case ColorRR.Text()
                Case "rojo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.White
            End Select
        End If

        ' GridView binds the footer after every data row, so by the time the footer branch runs,
        ' the totals cover all rows of this bind.
        If (e.Row.RowType = DataControlRowType.DataRow) Then

            TotalRiesgoInherente = TotalRiesgoInherente + DataBinder.Eval(e.Row.DataItem, "valorRiesgoInherente")
            TotalProteccionExistente = TotalProteccionExistente + DataBinder.Eval(e.Row.DataItem, "valorProteccion")
            TotalRiesgoResidual = TotalRiesgoResidual + DataBinder.Eval(e.Row.DataItem, "valorProteccion")
            TotalFilas = TotalFilas + 1


        ElseIf (e.Row.RowType = DataControlRowType.Footer) Then

            e.Row.Cells(2).Text = String.Format(GetGlobalResourceObject("Idioma", "Promedio"))
            ' Cell 3 holds the rounded average as text. Every later lookup parses it back with
            ' CInt, so cells 3 and 6 carry the two averages through the rest of the footer.
            e.Row.Cells(3).Text = calculodepromedioriesgoinherente(TotalRiesgoInherente, TotalFilas)
            Dim nuevocolor As String = ColorpromedioRiesgoinherente(CInt(e.Row.Cells(3).Text))

            Select Case nuevocolor
                Case "rojo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(4).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(4).ForeColor = System.Drawing.Color.White
            End Select

            ' The level text replaces the cell content after the colour has been set, so the cell
            ' shows the description on the chosen background.
            e.Row.Cells(4).Text = TextopromedioRiesgoinherente(CInt(e.Row.Cells(3).Text))
            e.Row.Cells(6).Text = calculodepromedioproteccionexistente(TotalProteccionExistente, TotalFilas)

            e.Row.Cells(7).Text = TextopromedioproteccionExistente(CInt(e.Row.Cells(6).Text))


            ' The residual value comes from the two averages. For example, averages 12 and 3 call
            ' valoresYColoresRiesgoResidual(12, 3) and show its ValorriesgoResidual.
            e.Row.Cells(8).Text = ValorRiesgoresidual(CInt(e.Row.Cells(3).Text), CInt(e.Row.Cells(6).Text))
            Dim nuevocolorRR As String = ColorpromedioRiesgoresidual(CInt(e.Row.Cells(3).Text), CInt(e.Row.Cells(6).Text))

            Select Case nuevocolorRR
                Case "rojo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Red
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "amarillo"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Yellow
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "naranja"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Orange
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.Black
                Case "verde"
                    e.Row.Cells(9).BackColor = System.Drawing.Color.Green
                    e.Row.Cells(9).ForeColor = System.Drawing.Color.White
            End Select
            e.Row.Cells(9).Text = TextopromedioRiesgoresidual(CInt(e.Row.Cells(3).Text), CInt(e.Row.Cells(6).Text))


            ' Dark orange marks the footer's label and numeric cells. Cells 4, 7 and 9 keep their
            ' level colours.
            e.Row.Cells(2).ForeColor = DarkOrange
            e.Row.Cells(3).ForeColor = DarkOrange
            e.Row.Cells(6).ForeColor = DarkOrange
            e.Row.Cells(8).ForeColor = DarkOrange


        End If
    End Sub

    ''' <summary>
    ''' oRepo is a String compared with Integer cases, so the late-bound comparison converts it to a
    ''' number: "2" matches Case 2. Other numbers do nothing, and non-numeric text throws a cast
    ''' exception. Each report receives the same company, study and user ids.
    ''' </summary>
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim oRepo As String
        oRepo = drpReportes.SelectedValue
        Select Case oRepo
            Case 2
                Response.Redirect("~/Reportes/audEtapa6/SitioAmenazaControl.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

            Case 3
                Response.Redirect("~/Reportes/audEtapa6/SitioAmenazaControlResumido.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))

        End Select
    End Sub


    ''' <summary>
    ''' Changing the area rebinds the threats and the totals, then shows the controls of the new
    ''' first threat.
    ''' </summary>
    Protected Sub drpAreas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpAreas.SelectedIndexChanged
        MostrarAmenazas()
        If gvListaAmenaza.Rows.Count > 0 Then
            Dim lblidEstudioAmenaza As Label
            lblidEstudioAmenaza = gvListaAmenaza.Rows(0).FindControl("lblidEstudioAmenaza")
            LlenarListaControles(CInt(lblidEstudioAmenaza.Text))
        Else
            ' When the area has no threats, the controls grid is hidden so the previous area's
            ' controls are not shown.
            gvListaControles.Visible = False
        End If
        lblAreaSeleccionada.Text = ""

    End Sub
    ''' <summary>
    ''' The study is loaded through the service locator, and both names come from the first row of
    ''' TblEstudio, which must exist.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno
        Dim ConsultaEstudioEmpresa As DsEstudio
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ConsultaEstudioEmpresa = servicio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = ConsultaEstudioEmpresa.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ConsultaEstudioEmpresa.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' The id is read from the row at NewSelectedIndex among the grid's current rows before the
    ''' selection is applied, and the controls for that threat are bound immediately.
    ''' </summary>
    Protected Sub gvListaAmenaza_SelectedIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvListaAmenaza.SelectedIndexChanging
        Dim lblidEstudioAmenaza As Label
        lblidEstudioAmenaza = gvListaAmenaza.Rows(e.NewSelectedIndex).FindControl("lblidEstudioAmenaza")
        idEstudioAmenaza = CInt(lblidEstudioAmenaza.Text)
        LlenarListaControles(idEstudioAmenaza)
    End Sub

End Class
