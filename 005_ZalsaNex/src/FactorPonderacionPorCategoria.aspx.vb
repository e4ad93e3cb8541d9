Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls.WebControl
Imports Com.Alvozo.LogicaNegocio.Planeacion
Imports System.Drawing
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Public Class FactorPonderacionPorCategoria
    Inherits BasePage

    ''' <summary>
    ''' Holds the company id for the current request only, because a new page instance is created
    ''' for each request; it is refilled from lblIdEmpresa before the matrix is built.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim numeroFilas As Integer
    Dim numeroColumnas As Integer
    Dim parametros As String
    Dim daoEstados As New audDaoEstadosPlaneacion

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim masterEncabezado As EncabezadoAudap = Me.Master

            ' The query string passed to the header menu and breadcrumb repeats the company,
            ' fiscal period and user from this request, with the planning module fixed at 2.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            masterEncabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            masterEncabezado.RutaPagina("0402010104", parametros)
            ' Without IdEmpresa nothing is loaded and lblIdEmpresa stays empty, so the later check
            ' also skips building the matrix.
            If Not IsNothing(Request("IdEmpresa")) Then
                'let the label ID like the name of the select ID
                lblIdEmpresa.Text = Request("IdEmpresa")
                ' The company id is read back from the label, so a non-numeric IdEmpresa fails
                ' here at CInt.
                CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                CargarSectorEconomico(Request("IdSectorE"))
                idEmpresa = CInt(lblIdEmpresa.Text)
                CrearMatriz(idEmpresa)

            End If
        End If
        ' Everything from here runs on every request, postbacks included, so the period label and
        ' the weight grid are rebuilt each time.
        CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
        ' On postbacks the company id comes from the label set on first load, not from a page
        ' field, because fields do not survive between requests.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
            ' The grid and its textboxes are rebuilt before any click handler runs, so the save
            ' handler finds the textboxes and the values the user posted in them.
            CrearMatriz(idEmpresa)
        End If
        ' The read-only check runs after the grid is built, so btnGuardar is disabled again on
        ' every request that needs it.
        ValidarPermisosSoloLectura()
        ValidarDatosCompletos()
    End Sub

    Public Sub ValidarDatosCompletos()
        Dim daoFactorR As New audDaoEstadosPlaneacion
        Dim categoriasAProcesar As DataSet
        categoriasAProcesar = daoFactorR.Consultarcategoriassinimpactoexternas(Request("periodoFiscal"), Request("idEmpresa"), 2, Request("idSectorE"))
    End Sub
    Public Sub ValidarPermisosSoloLectura()
        Dim dsEstadodepan As DataSet
        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsdatos As DataSet

        ' Loads the logged-in user's profile for this company; the user id comes from the session
        ' object stored under WebCambios.DATOS_SESION.
        dsdatos = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim daoestado As New audDaoEstadosPlaneacion
        dsEstadodepan = daoestado.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        ' Response.Redirect ends the request by default, so Rows(0) below is only read when the
        ' user has a profile row for the company.
        If dsdatos.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Users with the Gestor_de_empresa or Lider_del_equipo profile can view the weights but
        ' cannot save them.
        If dsdatos.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsdatos.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            btnGuardar.Enabled = False
        End If
        If dsEstadodepan.Tables(0).Rows.Count > 0 Then
            ' A finished plan also makes the page read-only; the flag is compared with both 1 and
            ' True so that either a numeric or a boolean column value counts.
            If dsEstadodepan.Tables(0).Rows(0)("terminado") = 1 Or dsEstadodepan.Tables(0).Rows(0)("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If



    End Sub

    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlanAnual As New audDaoPlanAnualAuditoria
        Dim DsPlanAnual As DataSet

        DsPlanAnual = daoPlanAnual.ConsultarAnnoFiscal(annoFiscal)
        ' The label shows the first row's FechaInicio and FechaFin joined by a dash.
        lblPeriodoPlanAuditoria.Text = DsPlanAnual.Tables(0).Rows(0).Item("FechaInicio") & "-" & DsPlanAnual.Tables(0).Rows(0).Item("FechaFin")

    End Sub

    Protected Sub CargarSectorEconomico(ByVal IdSector As Integer)
        Dim servicio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsSector As DsSectorEconomico = servicio.CargarSectorEconomico(IdSector)
        ' The label text is the localized lblSector resource, then a colon and the sector name
        ' from the first sector row.
        lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSector")) & ": " & dsSector.TblSectorEconomico(0).nombreSector
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = servicio.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Builds a table with one row per risk factor and one column per impact category, binds it to
    ''' gvMatriz, and puts an editable weight textbox in every category cell. The order of
    ''' categories here must match the order that GuardarCalificacion reads back.
    ''' </summary>
    Private Function CrearMatriz(ByVal idEmpresa As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim servicioFactorRiesgoCategoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoFactorR As New audDaoFactorRiesgoCategoria
        Dim daoModeloRiesgo As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo
        Dim DsCategoria As DsCategoriaRiesgo
        Dim DsFactorRiesgo As DsFactorRiesgo

        ' The category list is passed the module from the query string with an empty last
        ' argument; GuardarCalificacion repeats the same call, so both methods see the same
        ' category order.
        DsCategoria = daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        DsFactorRiesgo = servicioFactorRiesgoCategoria.ConsultarFactoresRiesgoPorEmpresaySectorSeleccionado(Request("idEmpresa"), Request("IdSectorE"), Request("periodoFiscal"))
        Dim tabla As String
        ' The grid is shown only when there is at least one category and at least one factor;
        ' otherwise the method shows the lblNoFactoresImpacto message and returns Nothing.
        If (DsCategoria.TblCategoriaRiesgo.Count > 0) And (DsFactorRiesgo.TblFactorRiesgo.Count > 0) Then
            lblError.Visible = False
            panelmatriz.Visible = True
            numeroFilas = DsFactorRiesgo.TblFactorRiesgo.Count + 1
            Dim Matriz As New Data.DataTable
            Dim FACTORRIESGO As Type = Type.GetType("System.Int32")
            Dim descFactor As Type = Type.GetType("System.String")

            Dim iteradorFilas As Integer
            Dim NombreCategoria As String
            ' The two fixed columns are named with one and two spaces, giving them blank headers
            ' while keeping the two column names different.
            Dim categorias As String = " "
            Dim descripcionCategoria As String = "  "
            Dim NombreFactor As String
            Matriz.Columns.Add(categorias, FACTORRIESGO)
            Matriz.Columns.Add(descripcionCategoria, descFactor)
            iteradorFilas = 0
            'Ciclo que devuelve la Cantidad de Categorias de Impacto Asociadas 
            For Each TblCategoria As DsCategoriaRiesgo.TblCategoriaRiesgoRow In DsCategoria.TblCategoriaRiesgo
                ' Each category column follows the two fixed columns, so cell index minus two is
                ' that category's position in DsCategoria.
                Matriz.Columns.Add(TblCategoria.descripcionCategoria, descFactor)
            Next
            Dim fila As System.Data.DataRow
            For Each TblFactorRiesgo As DsFactorRiesgo.TblFactorRiesgoRow In DsFactorRiesgo.TblFactorRiesgo
                fila = Matriz.NewRow()
                ' Column 0 holds the factor id; the save step reads it back from the cell text as
                ' the factor of the row.
                fila.Item(categorias) = TblFactorRiesgo.idFactorRiesgo
                fila.Item(descripcionCategoria) = TblFactorRiesgo.descripcionFactor
                Matriz.Rows.Add(fila)
            Next
            Me.gvMatriz.DataSource = Matriz
            Me.gvMatriz.DataBind()
            gvMatriz.HeaderRow.Cells(0).Visible = True
            gvMatriz.HeaderRow.Cells(1).Visible = True
            For Each Fila1 As GridViewRow In gvMatriz.Rows
                If Fila1.RowType = DataControlRowType.DataRow Then
                    Fila1.Cells(0).Visible = True
                    Fila1.Cells(0).Font.Bold = True
                    Fila1.Cells(1).Font.Bold = False
                    Fila1.Cells(1).Width = 300
                    gvMatriz.RowStyle.HorizontalAlign = HorizontalAlign.Justify
                    ' Category cells start at index 2; with three categories, cells 2, 3 and 4 map
                    ' to categories 0, 1 and 2.
                    For iteradorFilas = 2 To Fila1.Cells.Count - 1
                        Dim cell As TableCell = Fila1.Cells(iteradorFilas)

                        ' The textbox is added to the cell first and the hidden label second;
                        ' GuardarCalificacion relies on this and reads cell.Controls(0) as the
                        ' textbox.
                        Dim txt As TextBox = New TextBox()
                        txt.Width = 30
                        txt.Height = 17
                        ' MaxLength 3 allows up to three characters, enough for a weight of 100.
                        txt.MaxLength = 3
                        txt.BorderColor = Color.Black
                        cell.Controls.Add(txt)
                        Dim lbl As Label = New Label()
                        lbl.Text = DsCategoria.TblCategoriaRiesgo(iteradorFilas - 2).idModeloCategoria
                        lbl.Visible = False
                        cell.Controls.Add(lbl)
                        Dim DsPesoCategoria As DsFactorRiesgoCategoria
                        ' Looks up the stored weight for this category and factor, within the
                        ' sector, fiscal period and company from the query string.
                        DsPesoCategoria = daoFactorR.ConsultarPesoCategoriaPorIdCategoriaAndIdFactorRiesgo(lbl.Text, Fila1.Cells(0).Text, Request("IdSectorE"), Request("PeriodoFiscal"), Request("idEmpresa"))
                        ' Nothing here is the Decimal 0, so a cell with no stored row or a null
                        ' weight shows 0; when several rows come back, the last one wins.
                        Dim pesoCategoria As Decimal = Nothing
                        For Each TblPesoCategoria As DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow In DsPesoCategoria.TblFactorRiesgoCategoria
                            If TblPesoCategoria.IspesoCategoriaFactorNull() Then
                                pesoCategoria = Nothing
                            Else
                                pesoCategoria = TblPesoCategoria.pesoCategoriaFactor
                            End If
                        Next
                        txt.Text = pesoCategoria
                        txt.BackColor = Color.Transparent
                        txt.ReadOnly = False
                        txt.Font.Size = 10
                        Dim lblpeso As Label = New Label
                        lblpeso.Text = txt.Text
                    Next
                    iteradorFilas = 2
                End If
            Next
            Return Matriz
        Else
            lblError.Text = String.Format(GetGlobalResourceObject("TituloPasos", "lblNoFactoresImpacto"))
            lblError.Visible = True
            panelmatriz.Visible = False
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' GuardarCalificacion throws ExceptionLogicaNegocio with every validation error gathered;
    ''' those are listed in ucErroresLN, and the success label appears only when no exception is
    ''' thrown. Any other exception type passes on unhandled.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        Try
            Dim fila As Integer = 0
            Dim columna As Integer = 0
            GuardarCalificacion()
            Me.ucErroresLN.Visible = False
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))

            lblExito.Visible = True
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every weight textbox in the grid, checks each one and each row total, and only when
    ''' everything passes inserts or updates one factor–category weight per cell.
    ''' </summary>
    Private Sub GuardarCalificacion()
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim servicioFactorCategoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoFactorR As New audDaoFactorRiesgoCategoria
        Dim daoModeloRiesgo As New Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa.audDaoModeloRiesgo
        Dim DsCategoria As DsCategoriaRiesgo

        DsCategoria = daoModeloRiesgo.ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(Request("idEmpresa"), Request("periodoFiscal"), Request("moduloplaneacion"), "")
        Dim fila As Integer
        Dim columna As Integer
        Dim factorRiesgo, categoria, calificacion, pesoCategoria As Integer
        Dim sumaPesoXFila As Integer
        ' Errors are collected rather than thrown one by one, so the user sees every bad cell and
        ' every bad row total in a single response.
        Dim excepcionLN As New ExceptionLogicaNegocio
        Dim dsFactorRiesgoCategoria As New DsFactorRiesgoCategoria
        Dim count As Integer = 0
        For Each filaT1 As GridViewRow In gvMatriz.Rows
            If filaT1.RowType = DataControlRowType.DataRow Then
                sumaPesoXFila = 0
                fila = filaT1.RowIndex
                calificacion = 0
                ' The factor id is taken from the first cell's text and converted to Integer.
                factorRiesgo = filaT1.Cells(0).Text

                For columna = 2 To filaT1.Cells.Count - 1
                    categoria = DsCategoria.TblCategoriaRiesgo(columna - 2).idModeloCategoria
                    Dim cell As TableCell = filaT1.Cells(columna)

                    Dim txt As TextBox = CType(cell.Controls(0), TextBox)
                    ' Only text that parses as an integer counts toward the row total; any other
                    ' text adds an lblValorEnteroObligatorio error naming the row, counting rows
                    ' from one.
                    If Integer.TryParse(txt.Text, calificacion) Then

                        If txt.Text <> "" Then
                            pesoCategoria = CInt(txt.Text)
                            sumaPesoXFila += pesoCategoria
                        Else
                            Dim eee As New ErrorLogicaNegocio
                            eee.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblValorEnteroObligatorio"), fila + 1)
                            excepcionLN.agregarError(eee)
                        End If
                    Else
                        Dim eee As New ErrorLogicaNegocio
                        eee.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblValorEnteroObligatorio"), fila + 1)
                        excepcionLN.agregarError(eee)
                    End If
                    'validaciones por columnas

                    If columna = filaT1.Cells.Count - 1 Then
                        ' The weights in a row must add up to exactly 100: 40, 35 and 25 pass,
                        ' while 40, 35 and 20 total 95 and add an lblErrorSumPesos error naming
                        ' the factor id.
                        If sumaPesoXFila <> 100 Then
                            Dim ee As New ErrorLogicaNegocio
                            ee.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblErrorSumPesos"), factorRiesgo)
                            excepcionLN.agregarError(ee)

                        End If
                    End If
                    ' A row is added for every cell, valid or not, in grid order; count is the
                    ' index of the row just added.
                    dsFactorRiesgoCategoria.TblFactorRiesgoCategoria.AddTblFactorRiesgoCategoriaRow(dsFactorRiesgoCategoria.TblFactorRiesgoCategoria.NewTblFactorRiesgoCategoriaRow())
                    dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(count).idModeloCategoria = categoria
                    dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(count).idFactorRiesgo = factorRiesgo
                    dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(count).pesoCategoriaFactor = pesoCategoria
                    dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(count).idSector = Request("IdSectorE")
                    count = count + 1
                Next
            End If
        Next
        ' If there is any error, nothing is written to the database.
        If excepcionLN.getListaErrores().Count > 0 Then
            Throw excepcionLN
        End If
        Dim cc As Integer
        Dim interador As Integer = 0
        Try

            ' interador advances with the loop, so TblFactorRiesgoCategoria(interador) is the same
            ' row as filaT2.
            For Each filaT2 As DsFactorRiesgoCategoria.TblFactorRiesgoCategoriaRow In dsFactorRiesgoCategoria.TblFactorRiesgoCategoria
                ' The existence count decides between insert and update: 0 means no stored weight
                ' yet for this category, factor, sector, period and company, so it is inserted;
                ' otherwise it is updated.
                cc = daoFactorR.ConsultarExistenciaRelacionFactorRiesgoCategoria(filaT2.idModeloCategoria, filaT2.idFactorRiesgo, Request("IdSectorE"), Request("PeriodoFiscal"), Request("idEmpresa"))
                If cc = 0 Then
                    daoFactorR.GuardarRelacionFactorRiesgoCategoria(dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(interador), Request("IdSectorE"), Request("PeriodoFiscal"), Request("idEmpresa"))
                Else
                    daoFactorR.ActualizarRelacionFactorRiesgoCategoria(dsFactorRiesgoCategoria.TblFactorRiesgoCategoria(interador), Request("IdSectorE"), Request("PeriodoFiscal"), Request("idEmpresa"))
                End If
                interador += 1
            Next
            ' Runs the same completeness query that Page_Load runs, now after the new weights are
            ' stored.
            ValidarDatosCompletos()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    Protected Sub btnReporte_Click(ByVal sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Opens the weights report for the same company, period and user; the sector is passed on
        ' under the name IdSector.
        Response.Redirect("../Reportes/audPlaneacionAuditoria/pesoFactorCategoriaExternas.aspx?IdEmpresa=" & Request("IdEmpresa") & "&IdSector=" & Request("IdSectorE") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))

    End Sub
End Class
