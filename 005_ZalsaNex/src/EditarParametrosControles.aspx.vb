Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' Edits a company's control parameters: class values and effectiveness text and values. On the
''' first request the page reads the company id from the request, shows the company name, and binds
''' two grids from the configuration service. It also builds the master page menu and breadcrumb,
''' and disables saving for some user profiles. On save, each grid row is validated and copied into
''' a fresh typed dataset, and both datasets are sent in one service call. lblIdEmpresa.Text holds
''' the company id that every method parses, and the first invalid row stops the save with nothing
''' sent.
''' </summary>
Public Class EditarParametrosControles
    Inherits BasePage

    Private idDescripcion As Integer

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden on every request so errors from an earlier postback disappear; btnGuardar_Click
        ' shows it again only when validation or the save fails.
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            ' The label's text is kept across postbacks, so later handlers read the company id
            ' from it instead of the request; a missing or non-numeric value makes the cast on the
            ' next line throw.
            Me.lblIdEmpresa.Text = Me.Request("IdEmpresa")
            Me.CargarNombreEmpresa(CType(Me.lblIdEmpresa.Text, Integer))
            Me.btnGuardar.Visible = True
            Me.CargarControles()

            'carga menu
            Dim paginamaestra As EncabezadoAudap = DirectCast(Me.Master, EncabezadoAudap)
            ' The same company and user parameters go to both the menu and the breadcrumb, so
            ' their links stay in the current context.
            Dim QueryString As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            paginamaestra.CargarMenu("0403", 8, QueryString, 0, CType(lblIdEmpresa.Text, Integer))
            paginamaestra.RutaPagina("0403030101", QueryString)
            ' Runs after the save button is made visible; it can only disable the button, so a
            ' restricted user still sees it but cannot click it.
            Me.Permisos()
        End If

    End Sub

    Private Sub Permisos()
        Dim oDaoUsuario As New DaoUsuario
        ' Looks up the current session user's profile for this company; the third argument is
        ' passed as 0.
        Dim dsPerfilUsuario As DataSet = oDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(lblIdEmpresa.Text, Integer), 0)
        ' Only the first returned row is read; an empty result throws here.
        Dim IdPerfil As Object = dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil")

        ' IdPerfil is an Object, so these comparisons are late bound; any listed profile disables
        ' the save button, and every other profile leaves it enabled.
        If (IdPerfil = Sesion.perfilEnum.Consultor OrElse IdPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse IdPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse IdPerfil = 6 OrElse IdPerfil = 17) = True Then
            Me.btnGuardar.Enabled = False
        End If
    End Sub

    Private Sub CargarControles()

        Dim servicio As IConfiguracionElementoSGR
        ' Both grids are filled from this one service instance, each query filtered by the same
        ' company id.
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)

        Dim objds As DsClaseControl
        objds = servicio.ConsultarClaseControl(CType(Me.lblIdEmpresa.Text, Integer))
        Me.gvClase.DataSource = objds.TblClaseControl
        ' The header joins the resource texts for the value label and the asterisk, marking the
        ' column as required.
        Me.gvClase.Columns(1).HeaderText = Me.GetGlobalResourceObject("Idioma", "lblValor") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
        Me.gvClase.DataBind()

        Dim objds2 As DsEfectividadControl
        objds2 = servicio.ConsultarEfectividad(CType(Me.lblIdEmpresa.Text, Integer))
        Me.gvEfectividad.DataSource = objds2.TblEfectividadControl
        Me.gvClase.DataSource = objds.TblClaseControl
        With Me.gvEfectividad
            ' Both effectiveness columns get the required marker, matching the checks made on
            ' save.
            .Columns(0).HeaderText = Me.GetGlobalResourceObject("Idioma", "lblEfectividadControl") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
            .Columns(1).HeaderText = Me.GetGlobalResourceObject("Idioma", "lblValor") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
        End With
        Me.gvEfectividad.DataBind()

    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim objdsEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        objdsEmpresa = servicio.CargarEmpresa(IdEmpresa)

        ' Reads the first company row only, so an unknown id fails here.
        Me.lblNombreEmpresa.Text = objdsEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim servicio As IConfiguracionElementoSGR
        Dim oDsClaseControl As New DsClaseControl
        Dim oDsEfectividadControl As New DsEfectividadControl

        '--------------------------------Aqui estamos guardando la clase-------------------------------

        Dim previa1 As Integer = 0
        ' Walks the rows in display order; previa1 is the index of the dataset row added for the
        ' current grid row.
        For Each filaClase As GridViewRow In gvClase.Rows
            ' The empty row is appended before validation so that index previa1 points at it; if
            ' validation fails the whole dataset is dropped.
            oDsClaseControl.TblClaseControl.AddTblClaseControlRow(oDsClaseControl.TblClaseControl.NewTblClaseControlRow)

            Dim lblIdClase As Label = CType(filaClase.FindControl("lblIdClase"), Label)
            Dim txtValorClase As TextBox = CType(filaClase.FindControl("txtValorClase"), TextBox)

            Try

                Dim excepcionLN As New ExceptionLogicaNegocio
                ' Only an exactly empty string counts as missing; whitespace goes on to the
                ' decimal check.
                If txtValorClase.Text = "" Then
                    Dim e1 As New ErrorLogicaNegocio
                    e1.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio"))
                    excepcionLN.agregarError(e1)
                    Throw excepcionLN
                End If
                If Not txtValorClase.Text = "" Then
                    Dim Result As Boolean = True
                    ' A passing decimal check is what lets the CType to Decimal below run without
                    ' error.
                    Result = ZalsaNex.WebCambios.DecimalEsValido(txtValorClase.Text)
                    If Result = False Then
                        Dim e5 As New ErrorLogicaNegocio
                        e5.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValorIncorrecto"))
                        excepcionLN.agregarError(e5)
                        Throw excepcionLN
                    End If
                End If

            Catch excepcionLN As ExceptionLogicaNegocio
                ucErroresLN.Visible = True
                ucErroresLN.llenarErrores(excepcionLN)
                ' Returning leaves the whole save: rows already copied are discarded and the
                ' effectiveness grid is never read.
                Return
            End Try


            ' The id comes from the hidden label in the row template, filled when the grid was
            ' bound.
            oDsClaseControl.TblClaseControl(previa1).idClase = CType(lblIdClase.Text, Integer)
            oDsClaseControl.TblClaseControl(previa1).valorClase = CType(txtValorClase.Text, Decimal)
            oDsClaseControl.TblClaseControl(previa1).idEmpresa = CType(lblIdEmpresa.Text, Integer)
            previa1 = previa1 + 1
        Next
        '--------------------------------Aqui estamos guardando la efectividad-------------------------------


        Dim previa2 As Integer = 0

        ' Same pattern as the class loop, with previa2 tracking the row index and two text boxes
        ' checked per row.
        For Each filaEfectividad As GridViewRow In gvEfectividad.Rows
            oDsEfectividadControl.TblEfectividadControl.AddTblEfectividadControlRow(oDsEfectividadControl.TblEfectividadControl.NewTblEfectividadControlRow)

            Dim lblIdEfectividadControl As Label = CType(filaEfectividad.FindControl("lblIdEfectividadControl"), Label)
            Dim txtTextoEfectividad As TextBox = CType(filaEfectividad.FindControl("txtTextoEfectividad"), TextBox)
            Dim txtValorEfectividad As TextBox = CType(filaEfectividad.FindControl("txtValorEfectividad"), TextBox)
            Dim lblIdDescripcion As Label = CType(filaEfectividad.FindControl("lblIdDescripcion"), Label)

            Try

                Dim excepcionLN As New ExceptionLogicaNegocio
                ' One error object is shared because each failing check throws at once, so the
                ' exception carries exactly one error.
                Dim e1 As New ErrorLogicaNegocio
                If txtTextoEfectividad.Text = "" Then
                    e1.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio"))
                    excepcionLN.agregarError(e1)
                    Throw excepcionLN
                End If
                If txtValorEfectividad.Text = "" Then
                    e1.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblCampoTextoObligatorio"))
                    excepcionLN.agregarError(e1)
                    Throw excepcionLN
                End If

                ' Reached only with a non-empty value, since the check above throws on empty.
                If Not txtValorEfectividad.Text = "" Then
                    Dim Result As Boolean = True
                    Result = ZalsaNex.WebCambios.DecimalEsValido(txtValorEfectividad.Text)
                    If Result = False Then
                        e1.Descripcion = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValorIncorrecto"))
                        excepcionLN.agregarError(e1)
                        Throw excepcionLN
                    End If
                End If

            Catch excepcionLN As ExceptionLogicaNegocio
                ucErroresLN.Visible = True
                ucErroresLN.llenarErrores(excepcionLN)
                Return

            End Try

            oDsEfectividadControl.TblEfectividadControl(previa2).idEfectividadControl = CType(lblIdEfectividadControl.Text, Integer)
            oDsEfectividadControl.TblEfectividadControl(previa2).texto = txtTextoEfectividad.Text
            ' Safe to convert only because DecimalEsValido accepted the text above.
            oDsEfectividadControl.TblEfectividadControl(previa2).valorEfectividad = CType(txtValorEfectividad.Text, Decimal)
            oDsEfectividadControl.TblEfectividadControl(previa2).idEmpresa = CType(lblIdEmpresa.Text, Integer)
            ' The description id is copied from a hidden label with no validation, so a
            ' non-numeric value throws an unhandled cast exception.
            oDsEfectividadControl.TblEfectividadControl(previa2).idDescripcion = CType(lblIdDescripcion.Text, Integer)
            previa2 = previa2 + 1

        Next

        '--------------------------------Aqui estamos guardando la clase y la efectividad------------------------------
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Try
            ' Both datasets are saved in one call; the success message appears only when no
            ' business exception is thrown, and other exception types are not caught here.
            servicio.GuardarParametrizacionControles(oDsClaseControl, oDsEfectividadControl)
            Me.lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = True
        Catch excepcionLN As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(excepcionLN)
        End Try


    End Sub


End Class
