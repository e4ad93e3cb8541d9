Imports ZalsaNex.EncabezadoAudap
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class EditarRangoPerdida
    Inherits BasePage

    '''<summary>
    '''Id del metodo de la empresa que esta configurando
    '''</summary>
    Private idMetodo As Integer

    ''' <summary>
    ''' Runs on every request: the error control is hidden first so that errors from an earlier
    ''' postback do not linger. Query-string values are read only on the first load and are kept in
    ''' labels, which carry them across postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            ' The impact-type id must be stored before CargarRango runs, because CargarRango reads
            ' this label to decide which value fields to show and validate.
            lblIdTipoImpacto.Text = Server.HtmlEncode(Request.Item("idTipoImpacto"))
            lblIdEmpresa.Text = Server.HtmlEncode(Request.Item("IdEmpresa"))

            ' The range is loaded only when the query string carries IdRango. The string is
            ' converted implicitly to Integer, so a non-numeric value throws here.
            If Not IsNothing(Request.Params("IdRango")) Then
                CargarRango(Request.Params("IdRango"))
            End If

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ' CargarNombreEmpresa fills the company-name label and returns the company's
                ' method id, which is stored as label text so it survives postbacks.
                lblIdMetodo.Text = CargarNombreEmpresa(lblIdEmpresa.Text)
            End If
            Dim paginaMaster As EncabezadoAudap = Me.Master
            ' The same query string is passed to both the menu and the page path so their links
            ' keep the company and user.
            Dim parametros As String = ("?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request.Item("idUsuario"))
            paginaMaster.CargarMenu("0403", 8, parametros, 0, Request.Item("idEmpresa"))
            paginaMaster.RutaPagina("0403020211", parametros)
            CargarNombreTipoImpacto()
        End If
        ' A page instance is created anew for each request, so idMetodo is restored from the label
        ' every time, including on postbacks.
        If (lblIdMetodo.Text <> "") Then
            idMetodo = lblIdMetodo.Text
        End If

    End Sub

    ''' <summary>
    ''' Carga el nombre de la empresa a parir del identificador pasado por parametro
    ''' </summary>
    ''' <param name="IdEmpresa">llave que identifica la empresa</param>
    Private Function CargarNombreEmpresa(ByVal IdEmpresa As Integer) As Integer
        Dim ICE As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        ICE = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsEmpre As Com.Alvozo.LogicaNegocio.DsEmpresa
        dsEmpre = ICE.CargarEmpresa(IdEmpresa)

        ' Only the first row of the company table is used; if no company row comes back, indexing
        ' row 0 throws.
        lblNombreEmpresa.Text = dsEmpre.TblEmpresa(0).nombreEmpresa

        Return dsEmpre.TblEmpresa(0).idMetodo
    End Function

    ''' <summary>
    ''' Evento que se lanza al oprimir el boto agregarRango
    ''' </summary>
    ''' <param name="sender">emisor del evento</param>
    ''' <param name="e">objeto que llega como parametro</param>
    Protected Sub btnAgregarRango_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarRango.Click
        ' IsValid reflects every validator on the page, including the two server-side decimal
        ' checks below.
        If (Page.IsValid) Then
            AgregarRango()
        End If
    End Sub

    ''' <summary>
    ''' Metodo que crea un nuevo rango y el mismo puede ser modificado
    ''' </summary>
    Private Sub AgregarRango()
        Dim ICE As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        Dim Ds As Com.Alvozo.LogicaNegocio.DsRangoPerdida
        Ds = New Com.Alvozo.LogicaNegocio.DsRangoPerdida

        ' A blank row is added so that index 0 exists for the assignments that follow.
        Ds.TblRangoPerdida.AddTblRangoPerdidaRow(Ds.TblRangoPerdida.NewTblRangoPerdidaRow)
        ' When no range was loaded on first view, the query-string id is used. After a save the
        ' label holds the stored id, so later clicks send that id again.
        If lblIdRangoPerdida.Text = "" Then
            lblIdRangoPerdida.Text = Server.HtmlEncode(Request.Params("IdRango"))
        End If

        If lblIdRangoPerdida.Text <> "" Then
            Ds.TblRangoPerdida(0).idRango = lblIdRangoPerdida.Text
        Else
            ' Zero is sent when neither the label nor the query string supplies an id.
            Ds.TblRangoPerdida(0).idRango = 0
        End If
        Ds.TblRangoPerdida(0).idEmpresa = lblIdEmpresa.Text
        Ds.TblRangoPerdida(0).valorInicial = txtValorInicial.Text
        Ds.TblRangoPerdida(0).valorFinal = txtValorFinal.Text
        ' The impact id and value come back from labels filled only by CargarRango, so they return
        ' to the service unchanged.
        Ds.TblRangoPerdida(0).idImpacto = lblIdImpacto.Text
        Ds.TblRangoPerdida(0).valorImpacto = lblValorImpacto.Text
        Ds.TblRangoPerdida(0).descripcion = txtDescripcion.Text
        Ds.TblRangoPerdida(0).idTipoImpacto = lblIdTipoImpacto.Text

        ICE = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)


        Try
            ICE.GuardarRango(Ds)
            ' idRango is read back from the row after saving, so an id set during the save is kept
            ' in the label.
            lblIdRangoPerdida.Text = Ds.TblRangoPerdida(0).idRango
            lblExito.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblExito"), String))
            lblExito.Visible = True

        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga el registro seleccionado
    ''' </summary>
    ''' <param name="IdRango">Id del registro el cual se desea cargar</param>
    Private Sub CargarRango(ByVal IdRango As Integer)
        Dim ICE As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        ICE = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim dsRangoPer As Com.Alvozo.LogicaNegocio.DsRangoPerdida
        dsRangoPer = ICE.CargarRango(IdRango)

        lblValorImpactoNombre.Text = ":  " & dsRangoPer.TblRangoPerdida(0).texto
        lblIdImpacto.Text = dsRangoPer.TblRangoPerdida(0).idImpacto
        lblValorImpacto.Text = dsRangoPer.TblRangoPerdida(0).valorImpacto
        txtDescripcion.Text = dsRangoPer.TblRangoPerdida(0).descripcion
        txtValorInicial.Text = dsRangoPer.TblRangoPerdida(0).valorInicial
        txtValorFinal.Text = dsRangoPer.TblRangoPerdida(0).valorFinal
        lblIdRangoPerdida.Text = dsRangoPer.TblRangoPerdida(0).idRango
        ' The start and end value fields appear only for impact type "1". For the same type the
        ' validators are enabled, so hidden fields cannot make Page.IsValid false.
        txtValorInicial.Visible = (lblIdTipoImpacto.Text = "1")
        txtValorFinal.Visible = (lblIdTipoImpacto.Text = "1")
        lblValorInicial.Visible = (lblIdTipoImpacto.Text = "1")
        lblValorFinal.Visible = (lblIdTipoImpacto.Text = "1")

        cvValorInicial.Enabled = (lblIdTipoImpacto.Text = "1")
        cvValorFinal.Enabled = (lblIdTipoImpacto.Text = "1")

        lblMillon.Visible = (lblIdTipoImpacto.Text = "1")
    End Sub

    Protected Sub cvValorInicial_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvValorInicial.ServerValidate
        ' DecimalEsValido decides validity. The message text is set from local resources on every
        ' validation, whatever the result.
        args.IsValid = ZalsaNex.WebCambios.DecimalEsValido(args.Value)
        cvValorInicial.Text = String.Format(CType(GetLocalResourceObject("lblValInicialNoValido"), String))
    End Sub

    Protected Sub cvValorFinal_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvValorFinal.ServerValidate
        args.IsValid = ZalsaNex.WebCambios.DecimalEsValido(args.Value)
        cvValorFinal.Text = String.Format(CType(GetLocalResourceObject("lblValFinalNoValido"), String))
    End Sub

    ''' <summary>
    ''' Carga el nombre de acuerdo al identificador pasado por parametro.
    ''' </summary>
    Private Sub CargarNombreTipoImpacto()
        Dim dao As New DaoTipoImpacto
        ' The impact-type description is taken from the first row of the first table returned for
        ' the id held in the label.
        Dim ds As DataSet = dao.ConsultarTipoImpactoPorId(lblIdTipoImpacto.Text)
        lblNombreTipoImpacto.Text = ds.Tables(0).Rows(0).Item("descripcion")

    End Sub
End Class
