Imports Com.Alvozo.AccesoDatos.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes


Public Class DocumentarMatrizAreasVsRiesgos
    Inherits BasePage
    Dim actualizarEstado As Boolean
    ''' <summary>
    ''' Runs only on the first request; on postbacks nothing here is rebuilt.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            ' IdEmpresa is only copied for display and links, while IdEstudio drives all data
            ' loading. Without IdEstudio the grid stays empty, but the menu is still loaded with a
            ' blank study id.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            ''Valida si no es nulo
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' These calls must keep this order. Loading the study sets actualizarEstado before
                ' the state check reads it. The cleanup of pairs without threats also runs before
                ' the grid is built.
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                ManejarEstadosMatrizAreasCategorias(lblIdEstudio.Text)
                ActualizarRelacionesAreaCategoria(lblIdEstudio.Text)
                CrearMatriz(lblIdEstudio.Text)
            End If

            Dim master As EncabezadoAudap = Me.Master

            ' One query string is shared by the menu and the page path, so both carry the same
            ' company, user and study; idUsuario is passed through from the request unchanged.
            Dim parametrosRedireccionamiento As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text

            master.CargarMenu("0404", 8, parametrosRedireccionamiento, lblIdEstudio.Text, lblIdEmpresa.Text)
            master.RutaPagina("04040403", parametrosRedireccionamiento)
        End If

    End Sub

    ''' <summary>
    ''' Permite crear la malla de dos columnas y N filas de acuerdo a las areas e interrogantes
    ''' que se diligenciaron
    ''' </summary>
    Private Sub CrearMatriz(ByVal idEstudio As Integer)
        Dim Area As DsEstudioArea
        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim servicioTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim Categorias As DsEstudioCategoria
        ' Categories and areas come from the stage-three queries, so the matrix shows only those
        ' that pass stage three onward, unlike the cleanup pass, which uses the stage-two lists.
        Categorias = servicioTres.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(idEstudio)
        Area = servicioTres.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        Dim matriz As New Data.DataTable
        Dim tipoInt = Type.GetType("System.Int32")
        Dim tipo = Type.GetType("System.String")
        ' Column names must be unique in a DataTable, so one space and two spaces give two
        ' distinct names that both show as blank headers.
        Dim NombreColumna2 As String = " "
        Dim NombreColumna3 As String = "  "
        matriz.Columns.Add("idEstudioArea", tipoInt)
        matriz.Columns.Add(NombreColumna2, tipoInt)
        matriz.Columns.Add(NombreColumna3, tipo)
        Dim i As Integer = 0

        For Each RawCategoria As DsEstudioCategoria.TblEstudioCategoriaRow In Categorias.TblEstudioCategoria
            ' Each category becomes a column named by its risk-category id and description. The
            ' columns follow the order of the Categorias rows, which the cell loop below relies on
            ' to find each cell's category.
            matriz.Columns.Add(RawCategoria.idCategoriaRiesgo & " " & RawCategoria.descripcionCategoria, tipo)
        Next

        ' One grid row per area; the category cells stay empty here and get their controls after
        ' binding.
        For Each rawEstudio As DsEstudioArea.TblEstudioAreaRow In Area.TblEstudioArea
            Dim fila As DataRow = matriz.NewRow()
            fila("idEstudioArea") = rawEstudio.idEstudioArea
            fila(NombreColumna2) = rawEstudio.idArea
            fila(NombreColumna3) = rawEstudio.nombreArea
            matriz.Rows.Add(fila)
        Next

        ''Hace un data bind del datatable en la matriz
        gvMatriz.DataSource = matriz
        gvMatriz.DataBind()

        'Oculta la primera columna que tiene el Id del estudio Area
        If gvMatriz.HeaderRow IsNot Nothing Then
            ' The grid cells follow the DataTable column order: cell 0 holds idEstudioArea, hidden
            ' but still read through its Text further down, cell 1 the area id and cell 2 the area
            ' name.
            gvMatriz.HeaderRow.Cells(0).Visible = False

            gvMatriz.HeaderRow.Cells(1).Visible = True
            gvMatriz.HeaderRow.Cells(2).Visible = True
        End If

        For Each Row As GridViewRow In gvMatriz.Rows
            If Row.RowType = DataControlRowType.DataRow Then
                Row.Cells(0).Visible = False
                Row.Cells(1).Font.Bold = True
                Row.Cells(2).Font.Bold = True
                ' Cell i maps to category row i - 3; for example, with two categories, cells 3 and
                ' 4 use TblEstudioCategoria(0) and TblEstudioCategoria(1).
                For i = 3 To Row.Cells.Count - 1
                    Dim cell As TableCell = Row.Cells(i)
                    ''Crea un control dentro de la celda
                    Dim lnk As New LinkButton

                    ''Agrega el texto del control dentro de la celda
                    lnk.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lnkDocumentarOcurrencia"))
                    cell.Controls.Add(lnk)
                    cell.Width = 100
                    cell.Height = 60

                    ' The hidden label keeps the cell's idEstudioCategoria beside the link, and
                    ' its text is parsed back as the category id for the service calls below.
                    Dim lbl As New Label
                    lbl.Text = Categorias.TblEstudioCategoria(i - 3).idEstudioCategoria     ''' Se obtiene el Id Categoria (columna)
                    lbl.Visible = False
                    cell.Controls.Add(lbl)
                    ''Se verifica si hay amenazas relacionadas para la intersección del área categoria
                    Dim relacionAreaCat As DsAreaCategoria = servicioTres.ConsultarAmenazasEnAreaAndCategoria(CInt(Row.Cells(0).Text), CInt(lbl.Text))

                    ' The link posts to the occurrence page for this area and category pair,
                    ' carrying both ids plus the company, study and user ids.
                    lnk.PostBackUrl = "DocumentarOcurrenciaAreaCategoria.aspx?IdEstudioArea=" & Row.Cells(0).Text & "&IdEstudioCategoria=" & lbl.Text & "&idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")

                    ''se obtiene la relacion areacategoria con las amenazas
                    If relacionAreaCat.TblAreaCategoria.Count <> 0 Then
                        lnk.Visible = True
                        Dim intersecaoAreaCategoria As New DsAreaCategoria
                        intersecaoAreaCategoria = servicioTres.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(CInt(Row.Cells(0).Text), CInt(lbl.Text))
                        If intersecaoAreaCategoria.TblAreaCategoria.Count = 0 Then
                            intersecaoAreaCategoria.TblAreaCategoria.AddTblAreaCategoriaRow(intersecaoAreaCategoria.TblAreaCategoria.NewTblAreaCategoriaRow)
                            intersecaoAreaCategoria.TblAreaCategoria(0).idAreaCategoria = 0
                            intersecaoAreaCategoria.TblAreaCategoria(0).idEstudioArea = Row.Cells(0).Text
                            intersecaoAreaCategoria.TblAreaCategoria(0).idEstudioCategoria = lbl.Text
                            servicioTres.GuardarAreaCategoria(intersecaoAreaCategoria)
                        End If
                    Else
                        ' With no threats the link is hidden and any stored record for the pair is
                        ' passed to EliminarAreaCategoria, so each showing of the page brings the
                        ' records back in line with the threats.
                        lnk.Visible = False
                        Dim intersecaoAreaCategoria As New DsAreaCategoria
                        intersecaoAreaCategoria = servicioTres.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(CInt(Row.Cells(0).Text), CInt(lbl.Text))
                        If intersecaoAreaCategoria.TblAreaCategoria.Count <> 0 Then
                            servicioTres.EliminarAreaCategoria(intersecaoAreaCategoria.TblAreaCategoria(0).idAreaCategoria)
                        End If
                    End If
                Next
                i = 3
            End If
        Next

    End Sub

    ''' <summary>
    ''' Obtiene el nombre del estudio y  empresa
    ''' </summary>
    ''' <param name="idEstudio">Código del estudio</param>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicioUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio
        datosEstudio = servicioUno.CargarEstudio(idEstudio)
        ' The study must exist: row 0 of TblEstudio is read directly, so an empty result throws.
        Me.lblNombreEstudio.Text = datosEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = datosEstudio.TblEstudio(0).nombreEmpresa
        ' Only an unfinished study arms the state update in ManejarEstadosMatrizAreasCategorias.
        If datosEstudio.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If

    End Sub

    ''' <summary>
    ''' Determina si el estado debe pasar de pendiente a documentacion
    ''' </summary>
    Private Sub ManejarEstadosMatrizAreasCategorias(ByVal idEstudio As Integer)
        Dim servicioTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim datosSesion = DirectCast(Session(WebCambios.DATOS_SESION), Sesion)
        ' The service call happens only for profiles other than 6 and only when the loaded study
        ' is unfinished; the session must already hold a Sesion under DATOS_SESION.
        If datosSesion.IdPerfil <> 6 And actualizarEstado = True Then
            servicioTres.ManejarEstadosMatrizAreasCategorias(idEstudio)
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The report link takes the company and study ids from the labels filled on first load,
        ' and idUsuario again from the current request.
        Response.Redirect("../Reportes/Etapa3/ReporteRelacionAreasCategoriasRiesgo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' Permite revisar para eliminar cualquier relacion que haya quedado sin amenazas
    ''' </summary>
    Private Sub ActualizarRelacionesAreaCategoria(ByVal idEstudio)
        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Uses the stage-two lists, all critical categories and all areas of the study, so pairs
        ' that the matrix does not show are checked as well.
        Dim categorias = servicioDos.ConsultarCategoriasCriticasPorEstudio(idEstudio)
        Dim areas = servicioDos.ConsultarAreasPorIdEstudio(idEstudio)
        Dim servicioTres As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Every area and category pair is checked, with up to two service calls per pair, so the
        ' cost grows with areas times categories. A pair with no threats has its stored record, if
        ' any, passed to EliminarAreaCategoria; this pass never creates records, which only
        ' CrearMatriz does.
        For Each raArea As DsEstudioArea.TblEstudioAreaRow In areas.TblEstudioArea.Rows
            For Each racategoria As DsEstudioCategoria.TblEstudioCategoriaRow In categorias.TblEstudioCategoria.Rows
                Dim relacionAreaCat As DsAreaCategoria = servicioTres.ConsultarAmenazasEnAreaAndCategoria(raArea.idEstudioArea, racategoria.idEstudioCategoria)

                ''se obtiene la relacion areacategoria con las amenazas
                If relacionAreaCat.TblAreaCategoria.Count = 0 Then
                    Dim intersecaoAreaCategoria As New DsAreaCategoria
                    intersecaoAreaCategoria = servicioTres.ConsultarAreaCategoriaPorIdEstudioAreaAndIdEstudioCategoria(raArea.idEstudioArea, racategoria.idEstudioCategoria)
                    If intersecaoAreaCategoria.TblAreaCategoria.Count <> 0 Then
                        servicioTres.EliminarAreaCategoria(intersecaoAreaCategoria.TblAreaCategoria(0).idAreaCategoria)
                    End If
                End If
            Next
        Next

    End Sub


End Class
