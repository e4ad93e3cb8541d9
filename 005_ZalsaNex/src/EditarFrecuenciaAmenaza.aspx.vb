Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Lets a user view and edit one threat-frequency record belonging to a company. On first load it
''' reads the company and frequency ids from the query string, fills the company name, method name
''' and frequency fields through service-locator services, builds the master page's menu and
''' breadcrumb, and may disable saving based on the user's profile. The ids are kept in labels so
''' that they survive postbacks, and every load copies them into integer fields. On Accept, the
''' validated input is packed into a one-row dataset and passed to the save service, and business
''' errors are shown in an error control.
''' </summary>
Public Class EditarFrecuenciaAmenaza
    Inherits BasePage

    Private idEmpresa As Integer
    Private idFrecuencia As Integer
    Private idMetodo As Integer

   
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Label visibility is kept in view state, so both messages are hidden on every request to
        ' stop a previous save's result from reappearing.
        lblExitoFrecuencia.Visible = False
        ucErroresLN.Visible = False
        If Not Me.IsPostBack Then



            If Not IsNothing(Request.Params("IdEmpresa")) Then
                ' The company lookup returns the company's method id, which is stored in the
                ' method-id label rather than the company name.
                Me.lblIdMetodo.Text = Me.CargarNombreEmpresa(Request("IdEmpresa"))
                ''                NOMBRE DE EMPRESA
                ''------------------------------------------------------------------------
                CargarNombreMetodo(Request("IdEmpresa"))
                'nombre metodo
            End If

            If Not IsNothing(Request.Params("IdFrecuencia")) Then
                CargarFrecuenciaAmenaza(Request.Params("IdFrecuencia"))
            End If
            ' If a parameter is absent, the label gets empty text, and the checks further down
            ' then skip converting it.
            lblIdFrecuencia.Text = Request.Params("IdFrecuencia")
            lblIdEmpresa.Text = Request("IdEmpresa")


            Dim m_EncabezadoAudAp As EncabezadoAudap
            Dim valor As String
            m_EncabezadoAudAp = Me.Master
            ' The same query string is passed to both the menu and the breadcrumb so that their
            ' links keep the company and user.
            valor = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")

            m_EncabezadoAudAp.CargarMenu("0403", 8, valor, Request("idEstudio"), Request("idEmpresa"))

            m_EncabezadoAudAp.RutaPagina("0403020210", valor)

            Permisos()

        End If

        ' These are implicit string-to-Integer conversions of the label text, so a non-numeric
        ' value would throw here.
        If Not Me.lblIdFrecuencia.Text = "" Then
            idFrecuencia = Me.lblIdFrecuencia.Text
        End If
        If Not Me.lblIdEmpresa.Text = "" Then
            idEmpresa = Me.lblIdEmpresa.Text
        End If
        If Not Me.lblIdMetodo.Text = "" Then
            idMetodo = Me.lblIdMetodo.Text
        End If

    End Sub

    Private Sub Permisos()

        Dim dao As DaoUsuario = New DaoUsuario()
        Dim ds As DataSet
        ' The profile is looked up for the session user within this company, and only the first
        ' row of the first table is read.
        ds = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Dim perfil As [Object]
        perfil = ds.Tables(0).Rows(0)("idPerfil")

        ' Listed profiles, including the raw ids 6 and 17, get a disabled Accept button. Any other
        ' profile leaves it enabled.
        If perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17 Then
            btnAceptar.Enabled = False
        ElseIf perfil = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = False
        End If

    End Sub

    Private Function CargarNombreEmpresa(ByVal IdEmpresa As Integer) As Integer
        Dim srvConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresas As DsEmpresa
        dsEmpresas = srvConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreE.Text = dsEmpresas.TblEmpresa(0).nombreEmpresa
        ' Only the first company row is used, and its method id becomes the function result.
        Return dsEmpresas.TblEmpresa(0).idMetodo


    End Function


    Private Sub CargarNombreMetodo(ByVal IdEmpresa As Integer)

        Dim srvConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = srvConfiguracionEmpresa.ObtenerNombreMetodoPorEmpresa(IdEmpresa)
        lblMetodoE.Text = dsEmpresa.TblEmpresa(0).nombreMetodo

    End Sub

    Private Sub CargarFrecuenciaAmenaza(ByVal IdFrecuencia As Integer)
        Dim srvConfiguracionElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim srvConfiguracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsFrecuenciaOcurrencia As DsFrecuenciaOcurrencia

        dsFrecuenciaOcurrencia = srvConfiguracionElementoSGR.CargarFrecuenciaAmenaza(IdFrecuencia)


        Dim iddescripcion As Integer = dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).idDescripcion
        ' The description id is kept in a label so the save handler can send it back unchanged.
        Me.lblIdDescripcion.Text = iddescripcion
        Me.lblMetodoE.Visible = True

        Me.lblProbabilidad.Visible = True
        ' Probability is display-only and prefixed for layout. The save handler never writes it
        ' back.
        Me.lblProbabilidad.Text = ":  " + dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).Probabilidad

        Me.txtNumeroVeces.Text = dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).numeroVecesAno

        Me.txtDescripcion.Text = dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).Frecuencia

    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' IsValid reflects both custom validators below, so over-long input stops the save here.
        If Not Me.IsValid Then
            Exit Sub
        End If
        Dim dsFrecuenciaOcurrencia As New DsFrecuenciaOcurrencia()
        ' A fresh typed row is added first, so index 0 below refers to it. Only the listed columns
        ' are set, and probability is left unset.
        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa.AddTblFrecuenciaOcurrenciaEmpresaRow(dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa.NewTblFrecuenciaOcurrenciaEmpresaRow())

        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).idEmpresa = Me.lblIdEmpresa.Text
        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).idFrecuencia = Me.lblIdFrecuencia.Text
        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).numeroVecesAno = Me.txtNumeroVeces.Text
        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).idDescripcion = Me.lblIdDescripcion.Text
        dsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresa(0).Frecuencia = Me.txtDescripcion.Text

        Dim srvConfiguracionElementoSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Try
            srvConfiguracionElementoSGR.GuardarFrecuenciaAmenaza(dsFrecuenciaOcurrencia)

            Me.lblExitoFrecuencia.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExitoFrecuencia.Visible = True
            ' Hiding the button after success keeps the same data from being submitted again from
            ' this page.
            Me.btnAceptar.Visible = False

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Protected Sub cvDescripcion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDescripcion.ServerValidate
        ' Validity is decided by the shared helper from the entered length and the text box's
        ' MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDescripcion.MaxLength)
        ' The message is set on every validation with MaxLength filled into the localized
        ' template, so it shows the current limit whenever the check fails.
        cvDescripcion.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtDescripcion.MaxLength)
    End Sub

    Protected Sub cvNumeroVeces_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvNumeroVeces.ServerValidate
        ' This is the same length rule as the description, applied to the yearly-count box. It
        ' limits only the number of characters and does not check that the value is numeric.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtNumeroVeces.MaxLength)
        cvNumeroVeces.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMaximoCaracter")), txtNumeroVeces.MaxLength)
    End Sub
End Class
