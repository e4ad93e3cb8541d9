Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Data
Imports System.Web.UI

''' <summary>
''' Lets a user edit the wording of a company's probability and impact levels. On first load, with
''' an IdEmpresa in the request, Page_Load stores the id in lblIdEmpresa, shows the company name,
''' builds the master page menu and path, binds both grids and then applies Permisos. lblIdEmpresa
''' is the shared state: every later method, including the save handler on postback, parses the
''' company id from its text. btnGuardar_Click copies each grid row into new typed datasets, stops
''' at the first empty text box, and sends both datasets to the configuration service in one call.
''' </summary>
Public Class EditarProbabilidadImpacto
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden on every request, so errors from an earlier postback
        ' disappear unless the current handler shows them again.
        ucErroresLN.Visible = False
        If (Not IsPostBack) Then

            ' Without IdEmpresa nothing is loaded; every later step parses the company id from
            ' lblIdEmpresa with CInt, so the label must hold a number.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                Me.CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
                btnGuardar.Visible = True
            Dim encabezado As EncabezadoAudap
            encabezado = Master
            ' These parameters are passed to the menu and page path; for example, IdEmpresa 12 and
            ' idUsuario 5 give "?idEmpresa=12&idUsuario=5".
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            encabezado.CargarMenu("0403", 8, parametros, 0, CInt(lblIdEmpresa.Text))
            encabezado.RutaPagina("0403030102", parametros)
            CargarControles()
            ' Runs only on first load, after the grids are bound; the disabled state then carries
            ' over postbacks through view state.
            Me.Permisos()
            End If
        End If

    End Sub

    Private Sub Permisos()
        Dim clsUsuario As New DaoUsuario
        Dim dsPerfil As DataSet
        Dim idPerfil As Object
        dsPerfil = clsUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        ' Only the first row of the first table is read, so the profile query must return at least
        ' one row for this user and company.
        idPerfil = dsPerfil.Tables(0).Rows(0).Item("idPerfil")

        ' idPerfil is an Object, so these comparisons are late-bound; three named profiles and the
        ' ids 6 and 17 keep the button visible but disabled.
        If idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            Me.btnGuardar.Enabled = False
        End If
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim clsService As IConfiguracionEmpresa
        Dim dsDatosEmpresa As DsEmpresa
        clsService = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        dsDatosEmpresa = clsService.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub
    Private Sub CargarControles()
        Dim clsEsquemaManejoRiesgo As IConfiguracionElementoSGR
        Dim dsDatosProbabilidad As DsProbabilidad
        Dim dsDatosImpacto As DsImpacto
        clsEsquemaManejoRiesgo = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        dsDatosProbabilidad = clsEsquemaManejoRiesgo.ConsultarProbabilidad(CInt(lblIdEmpresa.Text))
        gvProbabilidad.DataSource = dsDatosProbabilidad.tblProbabilidad
        ' The second column's header becomes the resource text with the asterisk resource
        ' appended, set before DataBind so the rendered header uses it.
        gvProbabilidad.Columns(1).HeaderText = GetGlobalResourceObject("Idioma", "lblProbabilidad") & GetGlobalResourceObject("Idioma", "lblAsterisco")
        gvProbabilidad.DataBind()

        dsDatosImpacto = clsEsquemaManejoRiesgo.ConsultarImpactoDescendiente(CInt(lblIdEmpresa.Text))
        gvImpacto.DataSource = dsDatosImpacto.TblImpacto
        gvImpacto.Columns(1).HeaderText = GetGlobalResourceObject("Idioma", "lblImpacto") & GetGlobalResourceObject("Idioma", "lblAsterisco")
        gvImpacto.DataBind()


    End Sub

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim clsESGR As IConfiguracionElementoSGR
        Dim dsDatosProbabilidad As New DsProbabilidad
        Dim dsDatosImpacto As New DsImpacto
        Dim idEmpresa As Integer
        Dim conta As Integer
        Dim conImpacto As Integer
        Dim lblIdProbEmpresa As Label
        Dim lblidDescripcion As Label
        Dim lblidImpactoEmpresa As Label
        Dim txtProbabilidad As TextBox
        Dim txtImpacto As TextBox

        idEmpresa = CInt(lblIdEmpresa.Text)
        conta = 0
        For Each row As GridViewRow In gvProbabilidad.Rows
            ' The dataset starts empty, so appending a blank row first keeps table index conta in
            ' step with the grid position: three grid rows fill table rows 0, 1 and 2 in order.
            dsDatosProbabilidad.tblProbabilidad.AddtblProbabilidadRow(dsDatosProbabilidad.tblProbabilidad.NewtblProbabilidadRow())
            lblIdProbEmpresa = CType(row.FindControl("lblIdProbabilidadEmpresa"), Label)
            lblidDescripcion = CType(row.FindControl("lblIdDescripcion"), Label)
            txtProbabilidad = CType(row.FindControl("txtTextoProbabilidad"), TextBox)

            If (txtProbabilidad.Text = "") Then
                Dim err As ErrorLogicaNegocio

                Dim ex As ExceptionLogicaNegocio

                ' The exception is loaded into the error control, thrown and caught at once, only
                ' to show the control and leave the handler; nothing is saved, not even rows
                ' already copied.
                Try
                    ex = New ExceptionLogicaNegocio

                    err = New ErrorLogicaNegocio
                    err.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio"))
                    ex.agregarError(err)

                    Me.ucErroresLN.llenarErrores(ex)
                    Throw ex
                Catch exc As Exception
                    Me.ucErroresLN.Visible = True
                    Exit Sub
                End Try

            End If
            ' Ids come from hidden labels bound in each row and are parsed back with CInt.
            dsDatosProbabilidad.tblProbabilidad(conta).idProbabilidadEmpresa = CInt(lblIdProbEmpresa.Text)
            dsDatosProbabilidad.tblProbabilidad(conta).texto = txtProbabilidad.Text
            dsDatosProbabilidad.tblProbabilidad(conta).idDescripcion = CInt(lblidDescripcion.Text)
            dsDatosProbabilidad.tblProbabilidad(conta).idEmpresa = CInt(lblIdEmpresa.Text)

            conta += 1
        Next


        conImpacto = 0
        For Each row As GridViewRow In gvImpacto.Rows
            dsDatosImpacto.TblImpacto.AddTblImpactoRow(dsDatosImpacto.TblImpacto.NewTblImpactoRow())
            lblidImpactoEmpresa = CType(row.FindControl("lblIdImpactoEmpresa"), Label)
            ' The description id is found by the same control name as in the probability grid, but
            ' within the impact row.
            lblidDescripcion = CType(row.FindControl("lblIdDescripcion"), Label)
            txtImpacto = CType(row.FindControl("txtTextoImpacto"), TextBox)

            ' As with probability, the first empty impact text ends the click before the service
            ' is reached.
            If (txtImpacto.Text = "") Then
                Dim err As ErrorLogicaNegocio

                Dim ex As ExceptionLogicaNegocio

                Try
                    ex = New ExceptionLogicaNegocio

                    err = New ErrorLogicaNegocio
                    err.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio"))
                    ex.agregarError(err)

                    Me.ucErroresLN.llenarErrores(ex)
                    Throw ex
                Catch exc As Exception
                    Me.ucErroresLN.Visible = True
                    Exit Sub
                End Try

            End If

            dsDatosImpacto.TblImpacto(conImpacto).idImpactoEmpresa = CInt(lblidImpactoEmpresa.Text)
            dsDatosImpacto.TblImpacto(conImpacto).idDescripcion = CInt(lblidDescripcion.Text)
            dsDatosImpacto.TblImpacto(conImpacto).texto = txtImpacto.Text
            dsDatosImpacto.TblImpacto(conImpacto).idEmpresa = CInt(lblIdEmpresa.Text)


            conImpacto += 1
        Next
        clsESGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            ' Both datasets go to the service together; exceptions other than
            ' ExceptionLogicaNegocio are not caught here.
            clsESGR.GuardarParametrizacionProbImpacto(dsDatosProbabilidad, dsDatosImpacto)

            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' After a successful save the button is hidden, so saving again needs a fresh load of
            ' the page.
            btnGuardar.Visible = False

        Catch ex1 As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex1)
            lblExito.Visible = False
            ' On a business error the service's errors are shown, the success label is hidden and
            ' the button is shown again so the user can retry.
            btnGuardar.Visible = True

        End Try
    End Sub
End Class
