Imports System.Web.Configuration
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Shows, for one risk study, a grid with scenarios as rows and areas as columns, where each cell
''' can link to the page that documents that scenario's occurrence in that area. On the first
''' request, Page_Load loads the study header and may advance the study's matrix state. It then
''' prunes scenario–area relations that have no threats and builds the grid. Building the grid also
''' writes data: for each cell it creates the stored relation when threats exist and deletes it when
''' none do, so opening the page syncs relations with the threat data. The actualizarEstado field
''' carries the study's unfinished flag from the header load to the state step within the same
''' request.
''' </summary>
Public Class DocumentarMatrizEscenariosVsAreas
    Inherits BasePage


    'Cree esta variable para poder controlar el acceso a actualizar, si ya lo tianen que no me vuelva a actualizar por mas que entren nuevamente a la pantalla

    Dim actualizarEstado As Boolean


    ''' <summary>
    ''' All work runs only on the first request. The link buttons use PostBackUrl, so clicking one
    ''' posts to the documentation page instead of back here.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                ' Only the company id is HTML-encoded before it is shown and copied into the grid
                ' links and the report URL.
                lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' The order matters: obtenerNombreEmpresaAndEstudio sets actualizarEstado, which
                ' the next call reads. The label text is converted to Integer parameters, so a
                ' non-numeric IdEstudio fails conversion here.
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                ManejarEstadosMatrizEscenariosAreas(lblIdEstudio.Text)
                ActualizarRelacionesEscenarioArea(lblIdEstudio.Text)
                CrearMatriz(lblIdEstudio.Text)

            End If


            Dim my_master As EncabezadoAudap
            ' The same query string goes to both master page calls so their links keep the
            ' company, user and study.
            Dim pagina As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            my_master = Master
            my_master.CargarMenu("0404", 6, pagina, lblIdEstudio.Text, lblIdEmpresa.Text)
            my_master.RutaPagina("04040401", pagina)

        End If
    End Sub
    'metodo para generar dinamicamente la matriz
    Private Sub CrearMatriz(ByVal idEstudio As Integer)
        ' Builds the grid from the areas and scenarios that pass from stage three onward, and
        ' syncs the stored relation for each displayed cell along the way.
        Dim cell As TableCell
        Dim iDColumn As String
        Dim descripcionColumn As String
        Dim estudioAreas As DsEstudioArea
        Dim estudioEscenarios As DsEstudioEscenario
        Dim i As Integer

        Dim servicioSistemaGestion2 As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim servicioSistemaGestion3 As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)


        ' This result fixes the column order, and the cell loop maps cell index i back to row i -
        ' 3 of it, so both must come from this same set.
        estudioAreas = servicioSistemaGestion3.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        estudioEscenarios = servicioSistemaGestion3.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        'variables para crear las columnas que son las amenazas
        Dim dt As DataTable = New DataTable
        Dim int As Type = Type.GetType("System.Int32")
        Dim str As Type = Type.GetType("System.String")
        ' The two header columns are named with one and two spaces, so their headers look blank
        ' but stay distinct, because a DataTable rejects duplicate column names. Despite the
        ' variable names, column " " holds idEscenario and "  " holds the description.
        descripcionColumn = " "
        iDColumn = "  "
        dt.Columns.Add("idEstudioEscenario", int)
        dt.Columns.Add(descripcionColumn, int)
        dt.Columns.Add(iDColumn, str)
        i = 0
        For Each estudioArea As DsEstudioArea.TblEstudioAreaRow In estudioAreas.TblEstudioArea
            ' Area columns are named "idArea nombreArea"; for example, area 5 named Sales gives "5
            ' Sales". An identical id and name pair would raise a duplicate-name error.
            dt.Columns.Add(estudioArea.idArea & " " & estudioArea.nombreArea, str)
        Next
        'variables para crear las filas que son los escenarios

        For Each estudioEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In estudioEscenarios.TblEstudioEscenario
            Dim dr As DataRow = dt.NewRow()
            ' Column 0 keeps the study-scenario key, which the cell loop later reads back from the
            ' rendered cell text.
            dr.Item("idEstudioEscenario") = estudioEscenario.idEstudioEscenario
            dr.Item(descripcionColumn) = estudioEscenario.idEscenario
            dr.Item(iDColumn) = estudioEscenario.descripcionEscenario
            dt.Rows.Add(dr)
        Next

        gvMatriz.DataSource = dt
        gvMatriz.DataBind()
        ' An empty grid has no header row, hence the guard.
        If gvMatriz.HeaderRow IsNot Nothing Then
            gvMatriz.HeaderRow.Cells(0).Visible = False
            gvMatriz.HeaderRow.Cells(1).Visible = True
            gvMatriz.HeaderRow.Cells(2).Visible = True
        End If

        For Each row As GridViewRow In gvMatriz.Rows
            If row.RowType = DataControlRowType.DataRow Then
                ' Cell 0 is hidden rather than removed, so its Text, the idEstudioEscenario, can
                ' still be read below.
                row.Cells(0).Visible = False
                row.Cells(1).Font.Bold = True
                row.Cells(2).Font.Bold = True
                ' Cells from index 3 on are the area columns; with areas whose idEstudioArea
                ' values are 10 and 11, cell 3 maps to 10 and cell 4 to 11.
                For i = 3 To row.Cells.Count - 1
                    cell = row.Cells(i)
                    Dim lk As New LinkButton
                    lk.Text = String.Format(GetGlobalResourceObject("Idioma", "lnkDocumentarOcurrencia"))

                    cell.Controls.Add(lk)
                    cell.Height = 60
                    Dim lbl As New Label
                    ' The hidden label stores this column's idEstudioArea, and its text serves as
                    ' the key for the lookups and the link.
                    lbl.Text = estudioAreas.TblEstudioArea(i - 3).idEstudioArea
                    lbl.Visible = False
                    cell.Controls.Add(lbl)


                    'Verificar si exixste relacion entre escenario y area
                    Dim escenarioAreas As DsEscenarioArea
                    ' Checks whether any threats join this scenario and this area; that decides
                    ' both link visibility and whether the relation is kept.
                    escenarioAreas = servicioSistemaGestion3.ConsultarAmenazasEnEscenarioAndDependencia(CInt(row.Cells(0).Text), lbl.Text)

                    ' The link passes both keys plus the company, study and user ids to the
                    ' documentation page.
                    lk.PostBackUrl = "DocumentarOcurrenciaEscenarioArea.aspx?IdEstudioEscenario=" & row.Cells(0).Text & "&IdEstudioArea=" & lbl.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")

                    ' When threats exist, the link shows and a relation is saved if none is stored
                    ' yet, with idEscenarioArea set to 0 on the new row.
                    If escenarioAreas.TblEscenarioArea.Count <> 0 Then

                        lk.Visible = True
                        Dim estudioEscenarioArea As DsEscenarioArea = New DsEscenarioArea
                        estudioEscenarioArea = servicioSistemaGestion3.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(row.Cells(0).Text, lbl.Text)

                        If estudioEscenarioArea.TblEscenarioArea.Count = 0 Then


                            estudioEscenarioArea.TblEscenarioArea.AddTblEscenarioAreaRow(estudioEscenarioArea.TblEscenarioArea.NewTblEscenarioAreaRow)
                            estudioEscenarioArea.TblEscenarioArea(0).idEscenarioArea = 0
                            estudioEscenarioArea.TblEscenarioArea(0).idEstudioEscenario = CInt(row.Cells(0).Text)
                            estudioEscenarioArea.TblEscenarioArea(0).idEstudioArea = CInt(lbl.Text)

                            servicioSistemaGestion3.GuardarEscenarioArea(estudioEscenarioArea)

                        End If

                    Else
                        ' Without threats, the link is hidden and any stored relation for the pair
                        ' is deleted, so relations whose threats are gone disappear when the page
                        ' opens.
                        lk.Visible = False
                        Dim estudioEscenarioArea As DsEscenarioArea = New DsEscenarioArea
                        estudioEscenarioArea = servicioSistemaGestion3.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(row.Cells(0).Text, lbl.Text)
                        If estudioEscenarioArea.TblEscenarioArea.Count <> 0 Then

                            servicioSistemaGestion3.EliminarEscenarioArea(estudioEscenarioArea.TblEscenarioArea(0).idEscenarioArea)
                        End If


                    End If
                Next
                i = 3

            End If
        Next
    End Sub
    ''' <summary>
    ''' Asks the service to update the matrix state only when the study is unfinished and the
    ''' session profile is not 6. If obtenerNombreEmpresaAndEstudio has not run earlier in this
    ''' request, actualizarEstado is still False and nothing happens.
    ''' </summary>
    Private Sub ManejarEstadosMatrizEscenariosAreas(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim sesion As Sesion = DirectCast(Session(WebCambios.DATOS_SESION), Sesion)

        If sesion.IdPerfil <> 6 And actualizarEstado = True Then
            servicio.ManejarEstadosMatrizEscenariosAreas(idEstudio)
        End If
    End Sub
    ''' <summary>
    ''' Fills the name labels from the study's first row, so the study must exist. An unfinished
    ''' study sets actualizarEstado for the state step.
    ''' </summary>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim estudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa
        If Not estudio.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If
    End Sub
    ''' <summary>
    ''' Sends the same company, study and user ids to the stage-three report page.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Response.Redirect("../Reportes/Etapa3/ReporteRelacionEscenariosAreasOrganizacionales.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub
    ''' <summary>
    ''' Checks every pair among all of the study's scenarios and areas, using the stage-two lists
    ''' rather than only those past stage three, and deletes relations that have no threats. It
    ''' never creates relations; CrearMatriz does that for the cells it shows. For example, 4
    ''' scenarios and 3 areas mean 12 threat lookups.
    ''' </summary>
    Private Sub ActualizarRelacionesEscenarioArea(ByVal idEstudio)
        Dim estudioAreas As DsEstudioArea
        Dim estudioEscenarios As DsEstudioEscenario
        Dim servicioSistemaGestion2 As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        estudioAreas = servicioSistemaGestion2.ConsultarAreasPorIdEstudio(idEstudio)
        estudioEscenarios = servicioSistemaGestion2.ConsultarEscenariosPorIdEstudio(idEstudio)

        Dim servicioSistemaGestion3 As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)

        For Each FilaEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In estudioEscenarios.TblEstudioEscenario.Rows
            For Each FilaArea As DsEstudioArea.TblEstudioAreaRow In estudioAreas.TblEstudioArea.Rows

                Dim escenarioAreas As DsEscenarioArea

                escenarioAreas = servicioSistemaGestion3.ConsultarAmenazasEnEscenarioAndDependencia(FilaEscenario.idEstudioEscenario, FilaArea.idEstudioArea)

                If escenarioAreas.TblEscenarioArea.Count = 0 Then
                    Dim estudioEscenarioArea As DsEscenarioArea = New DsEscenarioArea
                    estudioEscenarioArea = servicioSistemaGestion3.ConsultarEscenarioAreaPorIdEstudioEscenarioAndIdEstudioArea(FilaEscenario.idEstudioEscenario, FilaArea.idEstudioArea)
                    ' Only the first stored relation found for the pair is deleted.
                    If estudioEscenarioArea.TblEscenarioArea.Count <> 0 Then
                        servicioSistemaGestion3.EliminarEscenarioArea(estudioEscenarioArea.TblEscenarioArea(0).idEscenarioArea)
                    End If

                End If

            Next
        Next

    End Sub

End Class
