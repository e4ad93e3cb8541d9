Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Data
Imports System.Web.UI.WebControls
''' <summary>
''' Builds a scenario-versus-risk-category matrix for one study and keeps the stored
''' scenario–category relations in step with the threats found for each pair. On first load
''' Page_Load reads the company and study ids from the query string and runs, in order: loading the
''' study (which sets actualizarEstado for an unfinished study), state handling, pruning of
''' relations that lost their threats, and building the grid. CrearMatriz turns the category and
''' scenario data sets into a DataTable, binds it to gvMatriz, then adds a link per cell to the
''' occurrence page only where the pair has threats, creating or deleting the matching relation as
''' it goes. The report button redirects with the same company, study and user ids.
''' </summary>
Public Class DocumentarMatrizEscenariosVsRiesgos
    Inherits BasePage

    ''' <summary>
    ''' Set only by obtenerNombreEmpresaAndEstudio when the study is not finished, and read by
    ''' ManejarEstadosMatrizEscenariosCategorias; it starts False on each request, so the state call
    ''' is skipped for finished studies.
    ''' </summary>
    Private actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All the work happens on the first request only; on postbacks the grid is not rebuilt
        ' here.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' Must run before ManejarEstadosMatrizEscenariosCategorias, because it is what
                ' sets actualizarEstado for an unfinished study.
                obtenerNombreEmpresaAndEstudio(CInt(Me.lblIdEstudio.Text))
                ManejarEstadosMatrizEscenariosCategorias(CInt(Me.lblIdEstudio.Text))
                ' Pruning runs before CrearMatriz, so relations whose threats were removed are
                ' deleted before the matrix reads them.
                Me.ActualizarRelacionesEscenarioCategoria(Me.lblIdEstudio.Text)
                Me.CrearMatriz(CInt(Me.lblIdEstudio.Text))
            End If
            Dim encabezado As EncabezadoAudap
            encabezado = Me.Master()
            ' One query string carries the company, user and study ids into both the menu and the
            ' breadcrumb below.
            Dim param As String = "?idEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text
            ' Both labels are converted with CInt, so this expects numeric ids to have arrived in
            ' the request.
            encabezado.CargarMenu("0404", 6, param, CInt(lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            encabezado.RutaPagina("04040402", param)

        End If
    End Sub

    ''' <summary>
    ''' Crear Matriz
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CrearMatriz(ByVal idEstudio As Integer)
        Dim celda As TableCell
        Dim idx As Integer
        Dim nomColumnaSinEscenario As String
        Dim nomColumnaConEscenario As String
        Dim objDsRegistros As DsEstudioCategoria
        Dim objDsEscenario As DsEstudioEscenario
        ' Columns 0 to 2 of this table are fixed; every later column is one critical category, in
        ' the same order as objDsRegistros.TblEstudioCategoria.
        Dim DtMatriz As New DataTable
        Dim lblIdHidden As Label
        Dim lbtnDocumentarOcurrencia As LinkButton
        Dim objDsConsultarAmenazas As DsEscenarioCategoria '' Variable para llamar el metodo consultar amenaza
        Dim objDsEscenarioCategoria As DsEscenarioCategoria

        Dim LnSistemaGestionRiesgosEtapaDos As ISistemaGestionRiesgosEtapaDos
        LnSistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim LnSistemaGestionRiesgosEtapaTres As ISistemaGestionRiesgosEtapaTres
        LnSistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        objDsRegistros = LnSistemaGestionRiesgosEtapaTres.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(idEstudio)
        objDsEscenario = LnSistemaGestionRiesgosEtapaTres.ConsultarEscenariosPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)

        Dim typNumerico As Type = System.Type.GetType("System.Int32")
        Dim typCadena As Type = System.Type.GetType("System.String")

        'Se crean las columnas del datatable
        nomColumnaSinEscenario = " "
        ' The two helper columns are named one and two spaces so that their names are distinct
        ' inside the DataTable while the headers look blank.
        nomColumnaConEscenario = "  "
        DtMatriz.Columns.Add("idEstudioEscenario", typNumerico)
        DtMatriz.Columns.Add(nomColumnaSinEscenario, typNumerico) 'nomColumnaSinEscenario se usa para obtener el idEscenario
        DtMatriz.Columns.Add(nomColumnaConEscenario, typCadena)

        'Se crean las cabeceras
        idx = 0
        ' The header text joins the category risk id and its description, for example "7 Fraud"
        ' for a row with id 7.
        For Each rwCategoria As DsEstudioCategoria.TblEstudioCategoriaRow In objDsRegistros.TblEstudioCategoria
            DtMatriz.Columns.Add(rwCategoria.idCategoriaRiesgo & " " & rwCategoria.descripcionCategoria, typCadena)
        Next

        ' One matrix row per scenario; category cells stay empty here and get their controls after
        ' binding.
        For Each rwEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In objDsEscenario.TblEstudioEscenario
            Dim rw As DataRow
            rw = DtMatriz.NewRow
            rw("idEstudioEscenario") = rwEscenario.idEstudioEscenario
            rw(nomColumnaSinEscenario) = rwEscenario.idEscenario
            rw(nomColumnaConEscenario) = rwEscenario.descripcionEscenario
            DtMatriz.Rows.Add(rw)
        Next

        'Se crea el gridview
        gvMatriz.DataSource = DtMatriz
        gvMatriz.DataBind()
        ' HeaderRow is Nothing when the grid has no rows, so the header is only adjusted when
        ' scenarios exist.
        If Not IsNothing(Me.gvMatriz.HeaderRow) Then
            Me.gvMatriz.HeaderRow.Cells(0).Visible = False
            Me.gvMatriz.HeaderRow.Cells(1).Visible = True
            Me.gvMatriz.HeaderRow.Cells(2).Visible = True
        End If

        For Each Filas As GridViewRow In Me.gvMatriz.Rows
            If Filas.RowType = DataControlRowType.DataRow Then
                ' Cell 0 stays hidden but keeps idEstudioEscenario as its text, which later lines
                ' read back with CInt.
                Filas.Cells(0).Visible = False
                'Se pone en negrilla el encabezado (Columna Escenarios)
                Filas.Cells(1).Font.Bold = True
                Filas.Cells(2).Font.Bold = True
                ' Cell index maps to category position as idx - 3: with two categories the row has
                ' five cells, cell 3 is category 0 and cell 4 is category 1.
                For idx = 3 To Filas.Cells.Count - 1
                    celda = Filas.Cells(idx)
                    lbtnDocumentarOcurrencia = New LinkButton
                    ' The link text comes from the global resource file Idioma under the key
                    ' lnkDocumentarOcurrencia.
                    lbtnDocumentarOcurrencia.Text = String.Format(GetGlobalResourceObject("Idioma", "lnkDocumentarOcurrencia"))

                    celda.Controls.Add(lbtnDocumentarOcurrencia)

                    celda.Width() = Unit.Pixel(100)
                    celda.Height() = Unit.Pixel(60)

                    'Colocar el label oculto que contiene el id del estudio categoria
                    lblIdHidden = New Label
                    ' The hidden label keeps the idEstudioCategoria of this column, so the cell
                    ' carries both halves of the pair it stands for.
                    lblIdHidden.Text = objDsRegistros.TblEstudioCategoria.Item(idx - 3).idEstudioCategoria 'Id del estudio categoria (3 cuarta columna)
                    lblIdHidden.Visible = False
                    celda.Controls.Add(lblIdHidden)


                    ' The threat query for this scenario and category decides both whether the
                    ' link shows and whether a relation must exist.
                    objDsConsultarAmenazas = LnSistemaGestionRiesgosEtapaTres.ConsultarAmenazasEnEscenarioAndCategoria(CInt(Filas.Cells(0).Text), CInt(lblIdHidden.Text))
                    ' The target page receives both pair ids plus the company, study and user ids,
                    ' so it can work without this page's state.
                    lbtnDocumentarOcurrencia.PostBackUrl = "DocumentarOcurrenciaEscenarioCategoria.aspx?IdEstudioEscenario=" & Filas.Cells(0).Text & "&IdEstudioCategoria=" & lblIdHidden.Text & "&idEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")
                    ' When threats exist the link is shown and a relation is created if none is
                    ' stored yet, so every pair with threats has exactly one relation looked up
                    ' here.
                    If objDsConsultarAmenazas.TblEscenarioCategoria.Count <> 0 Then
                        lbtnDocumentarOcurrencia.Visible = True
                        objDsEscenarioCategoria = New DsEscenarioCategoria
                        objDsEscenarioCategoria = LnSistemaGestionRiesgosEtapaTres.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(CInt(Filas.Cells(0).Text), CInt(lblIdHidden.Text))
                        If objDsEscenarioCategoria.TblEscenarioCategoria.Count = 0 Then
                            ' A new empty row is added and filled with idEscenarioCategoria 0 and
                            ' the two pair ids before GuardarEscenarioCategoria stores it.
                            objDsEscenarioCategoria.TblEscenarioCategoria.AddTblEscenarioCategoriaRow(objDsEscenarioCategoria.TblEscenarioCategoria.NewTblEscenarioCategoriaRow)
                            objDsEscenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria = 0
                            objDsEscenarioCategoria.TblEscenarioCategoria(0).idEstudioEscenario = CInt(Filas.Cells(0).Text)
                            objDsEscenarioCategoria.TblEscenarioCategoria(0).idEstudioCategoria = CInt(lblIdHidden.Text)
                            LnSistemaGestionRiesgosEtapaTres.GuardarEscenarioCategoria(objDsEscenarioCategoria)
                        End If
                    Else
                        ' With no threats the link is hidden and any stored relation for the pair
                        ' is deleted; only the first returned row is removed.
                        lbtnDocumentarOcurrencia.Visible = False
                        objDsEscenarioCategoria = New DsEscenarioCategoria
                        objDsEscenarioCategoria = LnSistemaGestionRiesgosEtapaTres.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(CInt(Filas.Cells(0).Text), CInt(lblIdHidden.Text))
                        If objDsEscenarioCategoria.TblEscenarioCategoria.Count <> 0 Then
                            LnSistemaGestionRiesgosEtapaTres.EliminarEscenarioCategoria(objDsEscenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria)
                        End If
                    End If
                Next
                idx = 3
            End If
        Next
    End Sub

    ''' <summary>
    ''' Llamar al metodo para el manejo de estados, de los eventos, escenarios y objetivos vs riesgos
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub ManejarEstadosMatrizEscenariosCategorias(ByVal idEstudio As Integer)
        ' The stage-three service both applies the state rules and serves every other matrix query
        ' on this page.
        Dim LnSistemaGestionRiesgosEtapaTres As ISistemaGestionRiesgosEtapaTres
        LnSistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim objSession As Sesion
        objSession = Session(WebCambios.DATOS_SESION)
        ' The state call runs only when the session profile id is not 6 and the study was found
        ' unfinished; both operands of And are evaluated.
        If objSession.IdPerfil <> 6 And actualizarEstado = True Then
            LnSistemaGestionRiesgosEtapaTres.ManejarEstadosMatrizEscenariosCategorias(idEstudio)
        End If
    End Sub

    ''' <summary>
    ''' obtener la informacion de la empresa y el estudio
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim listadoEstudio As DsEstudio
        Dim LnLocalizadorServicios As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        LnLocalizadorServicios = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ' Item(0) below expects CargarEstudio to return at least one study row for the id.
        listadoEstudio = LnLocalizadorServicios.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = listadoEstudio.TblEstudio.Item(0).nombreEstudio
        Me.lblNombreEmpresa.Text = listadoEstudio.TblEstudio.Item(0).nombreEmpresa
        If listadoEstudio.TblEstudio.Item(0).terminado = False Then
            actualizarEstado = True
        End If
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Passes the same company, study and user ids on to the stage-three scenario–category
        ' report.
        Response.Redirect("../Reportes/Etapa3/ReporteRelacionEscenariosCategoriasRiesgo.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&IdEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' funcion para validar que ya no se encuentren riesgos en escenarios y borrar las relaciones realizadas
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <remarks></remarks>
    Private Sub ActualizarRelacionesEscenarioCategoria(idEstudio)
        Dim objDsRegistrosCategoria As DsEstudioCategoria
        Dim objDsEscenario As DsEstudioEscenario
        Dim objDsConsultarAmenazas As DsEscenarioCategoria '' Variable para llamar el metodo consultar amenaza
        Dim objDsEscenarioCategoria As DsEscenarioCategoria

        'ObtenerLaTabla general para de cada uno de los estudios
        Dim objServiciosTres As ISistemaGestionRiesgosEtapaTres

        'Obtener las categorias criticas
        Dim objServiciosDos As ISistemaGestionRiesgosEtapaDos
        objServiciosDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' Uses the stage-two queries for all critical categories and scenarios of the study, a
        ' wider set than the stage-three-onward lists shown in the matrix, so relations for pairs
        ' not drawn in the grid are also pruned.
        objDsRegistrosCategoria = objServiciosDos.ConsultarCategoriasCriticasPorEstudio(CInt(idEstudio))
        objDsEscenario = objServiciosDos.ConsultarEscenariosPorIdEstudio(CInt(idEstudio))
        objServiciosTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        ' Every scenario is checked against every category, so the number of threat queries is
        ' scenarios times categories.
        For Each rwEscenario As DsEstudioEscenario.TblEstudioEscenarioRow In objDsEscenario.TblEstudioEscenario.Rows
            For Each rwCategoria As DsEstudioCategoria.TblEstudioCategoriaRow In objDsRegistrosCategoria.TblEstudioCategoria.Rows
                'Para cada estudioEscenario y estudioCategoria verificar alguna amenaza
                objDsConsultarAmenazas = objServiciosTres.ConsultarAmenazasEnEscenarioAndCategoria(rwEscenario.idEstudioEscenario, rwCategoria.idEstudioCategoria)
                'Si no hay amenazas, se borran las relaciones de esa categoria y el escenario
                If objDsConsultarAmenazas.TblEscenarioCategoria.Count = 0 Then
                    objDsEscenarioCategoria = New DsEscenarioCategoria
                    objDsEscenarioCategoria = objServiciosTres.ConsultarEscenarioCategoriaPorIdEstudioEscenarioAndIdEstudioCategoria(rwEscenario.idEstudioEscenario, rwCategoria.idEstudioCategoria)
                    ' Only an existing relation is deleted; pairs that never had one are left
                    ' alone, and pairs with threats are never touched here.
                    If objDsEscenarioCategoria.TblEscenarioCategoria.Count <> 0 Then
                        objServiciosTres.EliminarEscenarioCategoria(objDsEscenarioCategoria.TblEscenarioCategoria(0).idEscenarioCategoria)
                    End If
                End If

            Next
        Next
    End Sub

End Class
