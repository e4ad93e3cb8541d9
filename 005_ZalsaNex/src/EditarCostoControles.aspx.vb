Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio

Partial Public Class EditarCostoControles
    Inherits BasePage

    Dim idFactorCostoControl As Integer
    Dim idEmpresa As Integer

    ''' <summary>
    ''' On the first request this reads the query string, builds the menu, loads the cost and
    ''' company name, and copies both IDs into label text so they survive postbacks through view
    ''' state. On every request, postbacks included, the fields are then read back from those
    ''' labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not IsPostBack Then
            If Not IsNothing(Request.Params("IdfactorCostoControl")) Then
                Dim myMaster As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim textoDestino As String = "?idEmpresa=" & Request("idEmpresa") & "&" & "idUsuario=" & Request("idUsuario")
                ' The return query string passes the company and user IDs on from the current
                ' request.
                myMaster.CargarMenu("0402", 8, textoDestino, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
                idFactorCostoControl = CInt(Request("IdfactorCostoControl"))
                CargarCosto(idFactorCostoControl)
                lblIdFactorCostoControl.Text = CType(idFactorCostoControl, String)
            End If

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(idEmpresa)
                lblIdEmpresa.Text = CType(idEmpresa, String)
            End If
        End If

        ' This runs on every request, so handlers that fire on a postback, such as
        ' btnVolver_Click, get the IDs even though the query string is not read then. An empty
        ' label leaves the field at zero.
        If lblIdFactorCostoControl.Text <> "" Then idFactorCostoControl = CInt(lblIdFactorCostoControl.Text)
        If lblIdEmpresa.Text <> "" Then idEmpresa = CInt(lblIdEmpresa.Text)

    End Sub

    Protected Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim mEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        mEmpresa = DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim dsEmpresa As LogicaNegocio.DsEmpresa
        dsEmpresa = mEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first row of the returned data set is read.
        lblNomEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' The first row of the cost control data set fills the meaning label and the two text boxes;
    ''' the text boxes hold the values the user edits and ActualizarCostoControl later saves.
    ''' </summary>
    Private Sub CargarCosto(ByVal idFactorCostoControl As Integer)
        Dim mElemento As LogicaNegocio.Configuracion.IConfiguracionElementoSGR
        mElemento = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), LogicaNegocio.Configuracion.IConfiguracionElementoSGR)
        Dim dtCosto As LogicaNegocio.DsCostoControl
        dtCosto = mElemento.CargarDatosCostoControl(idFactorCostoControl)
        lblSignificadoCosto.Text = ":  " & dtCosto.TblCostoControl(0).significadoCosto
        txtValorInicial.Text = CType(dtCosto.TblCostoControl(0).valorInicial, String)
        txtValorFinal.Text = CType(dtCosto.TblCostoControl(0).valorFinal, String)
    End Sub

    Protected Sub cvValorInicial_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvValorInicial.ServerValidate
        ' Server validation feeds Page.IsValid, which btnGuardar_Click checks before saving. So
        ' the Decimal conversions in ActualizarCostoControl only get text that DecimalEsValido
        ' accepted. The message text is set only when validation fails.
        args.IsValid = WebCambios.DecimalEsValido(args.Value)
        If args.IsValid = False Then
            cvValorInicial.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValorInicialNoValido")))
        End If
    End Sub

    Protected Sub cvValorFinal_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvValorFinal.ServerValidate
        args.IsValid = WebCambios.DecimalEsValido(args.Value)
        If args.IsValid = False Then
            cvValorFinal.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValorInicialNoValido")))
        End If
    End Sub

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' If either custom validator failed, nothing is saved and the page shows the validator
        ' messages.
        If Page.IsValid Then
            ActualizarCostoControl()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new data set with one row: the IDs come from the labels and the range values from
    ''' the text boxes. It is then handed to GuardarCostoControl.
    ''' </summary>
    Private Sub ActualizarCostoControl()
        Dim dtCosto As New LogicaNegocio.DsCostoControl
        Dim mElemento As LogicaNegocio.Configuracion.IConfiguracionElementoSGR

        ' The new row has to be added to the table before it can be reached as row 0 below.
        dtCosto.TblCostoControl.AddTblCostoControlRow(dtCosto.TblCostoControl.NewTblCostoControlRow)
        dtCosto.TblCostoControl(0).idFactorCostoControl = CInt(lblIdFactorCostoControl.Text)
        dtCosto.TblCostoControl(0).idEmpresa = CInt(lblIdEmpresa.Text)
        dtCosto.TblCostoControl(0).valorInicial = CType(txtValorInicial.Text, Decimal)
        dtCosto.TblCostoControl(0).valorFinal = CType(txtValorFinal.Text, Decimal)

        mElemento = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), LogicaNegocio.Configuracion.IConfiguracionElementoSGR)

        Try
            ' On success, Guardar and Cancelar are hidden and only Volver is shown. On an
            ' ExceptionLogicaNegocio, the error control lists the errors and Guardar stays visible
            ' so the user can try again. Other exception types are not caught here.
            mElemento.GuardarCostoControl(dtCosto)
            lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            lblExito.Visible = True
            btnGuardar.Visible = False
            btnCancelar.Visible = False
            btnVolver.Visible = True
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub

    Protected Sub btnVolver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVolver.Click
        ' idEmpresa is the value Page_Load restored from the label, because the query string is
        ' not reread on this postback.
        Response.Redirect("ListarCostoControles.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Goes back to the URL stored in session under "paginaVolver"; this page reads that key
        ' but never sets it.
        Response.Redirect(CStr(Session.Item("paginaVolver")))
    End Sub

End Class
