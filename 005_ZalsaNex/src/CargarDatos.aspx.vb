Imports Com.Alvozo.Core.CargaMasiva
Imports Com.Alvozo.LogicaNegocio
Imports System.Data
Imports System.Data.OleDb
Imports Com.Alvozo.Core.CargaMasiva.Excepcion
Imports Com.Alvozo.Core.Estructura
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


''' <summary>
''' Lets a user pick a table that is enabled for bulk loading, see the fields it accepts, and upload
''' an Excel or XML file into it. On the first request, Page_Load fills the table list, applies the
''' table and company from the query string, and checks permissions. On every request it rebuilds
''' the field grid for the selected table and reloads the company id from a label. Changing the
''' table redirects back to this page, so the first-request path runs again. The upload handler
''' saves a temporary file, runs CargadorMasivo and shows each load error in the business-error
''' control.
''' </summary>
Public Class CargarDatos
    Inherits BasePage

    ''' <summary>
    ''' Reset at the start of every request and then set from the dropdown in Page_Load.
    ''' btnCargar_Click depends on Page_Load having set it earlier in the same request.
    ''' </summary>
    Dim nombreTabla As String
    ''' <summary>
    ''' Page fields do not survive between requests, so this is reloaded from lblIdEmpresa each
    ''' time.
    ''' </summary>
    Dim idEmpresa As Integer


    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        nombreTabla = ""
        If (Not IsPostBack) Then
            CargarCombos()

            Dim paginaMaster As EncabezadoAudap = Master
            Dim querystring = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
            paginaMaster.CargarMenu("0403", 8, querystring, 0, CType(Request("idEmpresa"), Integer))
            paginaMaster.RutaPagina("0403", querystring)
            If Not IsNothing(Request("Tabla")) Then
                nombreTabla = Request("Tabla")
                Try
                    ' Setting SelectedValue to a name that is not in the list throws, and the
                    ' catch then falls back to the first table.
                    drpTabla.SelectedValue = nombreTabla
                    ' For these two tables the dropdown is locked, so the user cannot switch to
                    ' another table.
                    If nombreTabla = "CuentaPuc" Or nombreTabla = "ObjetivoAuditoria" Then
                        drpTabla.Enabled = False
                    End If
                Catch ex As Exception
                    drpTabla.SelectedIndex = 0
                End Try
            End If
            If Not IsNothing(Session("paginaVolver")) Then
                lblVolver.Text = Session("paginaVolver")
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            lblIdEmpresa.Text = Request("IdEmpresa")

            ' Must run after lblIdEmpresa is filled, because Permisos converts its text to the
            ' company id.
            Permisos()
        End If

        ' Runs on postbacks too, where the dropdown keeps the value the user selected before.
        nombreTabla = drpTabla.SelectedValue
        CargarTablaCampos(nombreTabla)
        lblExito.Visible = False
        ucErroresLN.Visible = False
        ' A blank label leaves idEmpresa at zero instead of failing in CInt.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub

    Private Sub Permisos()

        Dim daoUsuario = New DaoUsuario()
        ' Looks up the session user's profile for this company and takes idPerfil from the first
        ' row. This assumes the query returns at least one row.
        Dim daset As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil = daset.Tables(0).Rows(0).Item("idPerfil")

        ' The listed profiles, the numeric profiles 6 and 17, and Consultor all disable loading.
        ' Any other profile leaves the button in its default state.
        If (idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17) Then
            btnCargar.Enabled = False

        ElseIf idPerfil = Sesion.perfilEnum.Consultor Then
            btnCargar.Enabled = False
        End If
    End Sub

    Private Sub CargarCombos()
        Dim x As Dictionary(Of String, Tabla) = CargadorMasivo.hashTablas
        For Each tb As KeyValuePair(Of String, Tabla) In x
            ' Only tables whose CargaMasiva is 1 are listed, and the dictionary key is used as
            ' both the text and the value.
            If tb.Value.CargaMasiva = 1 Then
                Dim item As New System.Web.UI.WebControls.ListItem(tb.Key, tb.Key)
                drpTabla.Items.Add(item)
            End If
        Next

        drpTabla.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Flattens the table's fields for display. Normal fields are added directly, and reference
    ''' fields are expanded through their cross fields down to normal fields. For example, a normal
    ''' Codigo field plus a reference whose cross fields are Codigo and Nombre gives a grid of
    ''' Codigo and Nombre.
    ''' </summary>
    Private Sub CargarTablaCampos(ByVal nombreTabla As String)
        'carga la tabla con los campos normales y los campos normales de las referencias
        Dim tabla As Tabla = CargadorMasivo.hashTablas.Item(nombreTabla)
        Dim campos As New ArrayList()

        For Each campo As Campo In tabla.Campos
            If TypeOf campo Is CampoNormal Then
                AgregarCampoALista(campo, campos)
            ElseIf TypeOf campo Is CampoReferencia Then
                ObtenerCamposNormales(campo, campos)
            End If
        Next
        gvCamposTabla.DataSource = campos
        gvCamposTabla.DataBind()
    End Sub

    ''' <summary>
    ''' Removes duplicates by NombreAlias, so the first field with a given alias is kept and later
    ''' ones are skipped.
    ''' </summary>
    Private Sub AgregarCampoALista(ByVal c As CampoNormal, ByVal lista As ArrayList)
        Dim existeElCampo As Boolean = False
        For Each campo As CampoNormal In lista
            If campo.NombreAlias = c.NombreAlias Then
                existeElCampo = True
            End If
        Next
        If Not existeElCampo Then
            lista.Add(c)
        End If
    End Sub

    ''' <summary>
    ''' Recurses through nested references, adds to the list passed in and returns that same list.
    ''' </summary>
    Private Function ObtenerCamposNormales(ByVal c As CampoReferencia, ByVal camposLista As ArrayList) As ArrayList
        For Each campo As Campo In c.CamposCruce
            If TypeOf campo Is CampoNormal Then
                AgregarCampoALista(campo, camposLista)
            ElseIf TypeOf campo Is CampoReferencia Then
                ObtenerCamposNormales(campo, camposLista)
            End If
        Next

        Return camposLista
    End Function

    Protected Sub btnCargar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCargar.Click
        ' An Excel upload needs a sheet name, so the load stops here and the localized message is
        ' shown.
        If rdoExcel.Checked And txtNombreHoja.Text = "" Then
            Dim ExceptionLN = New ExceptionLogicaNegocio
            Dim Error1 = New ErrorLogicaNegocio
            Error1.Descripcion() = String.Format(GetLocalResourceObject("txtNombreHoja"))

            ExceptionLN.agregarError(Error1)
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ExceptionLN)
        Else
            ' With no file chosen, the click does nothing and shows no message.
            If fuArchivo.FileName = "" Then
            Else

                Dim ubicacionArchivo As String = Nothing
                Try
                    ubicacionArchivo = WebCambios.GuardarArchivoTemporal(fuArchivo, True)
                    Dim cargador As New CargadorMasivo()

                    Dim tipo As TipoArchivo

                    If rdoExcel.Checked Then
                        tipo = TipoArchivo.Excel
                        cargador.Ctx.NombreHojaExcel = txtNombreHoja.Text
                    Else
                        tipo = TipoArchivo.XML
                    End If

                    ' Uses the table name that Page_Load read from the dropdown earlier in this
                    ' request.
                    cargador.CargarDatos(ubicacionArchivo, tipo, nombreTabla)
                    WebCambios.BorrarArchivoTemporal(ubicacionArchivo)
                    lblExito.Visible = True
                    lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))

                Catch ex As ExceptionCargaMasiva
                    ' The file may not have been saved if GuardarArchivoTemporal itself threw.
                    ' Only ExceptionCargaMasiva is caught, so other exceptions skip this cleanup.
                    If ubicacionArchivo IsNot Nothing Then
                        WebCambios.BorrarArchivoTemporal(ubicacionArchivo)
                    End If
                    Dim ExceptionLN = New ExceptionLogicaNegocio

                    ' Each load error's description is copied into a business error so the shared
                    ' error control can show it.
                    For Each Error1 As ErrorCargaMasiva In ex.getListaErrores
                        Dim ErrorLN = New ErrorLogicaNegocio
                        ErrorLN.Descripcion = Error1.Descripcion
                        ExceptionLN.agregarError(ErrorLN)
                    Next
                    ucErroresLN.Visible = True
                    ucErroresLN.llenarErrores(ExceptionLN)
                End Try
            End If
        End If
    End Sub

    Protected Sub drpTabla_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpTabla.SelectedIndexChanged
        ' Redirecting brings back the first-request path, which selects the table from the query
        ' string and reapplies the lock on the dropdown.
        Response.Redirect("CargarDatos.aspx?Tabla=" & drpTabla.SelectedValue & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Protected Sub rdoXML_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoXML.CheckedChanged
        If rdoExcel.Checked Then
            txtNombreHoja.Visible = True
            lblTituloExcel.Visible = True
        Else
            txtNombreHoja.Visible = False
            lblTituloExcel.Visible = False
            ' Unlike the Excel handler, this one also hides lblNombreHoja when switching away from
            ' Excel.
            lblNombreHoja.Visible = False
        End If
    End Sub

    Protected Sub rdoExcel_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoExcel.CheckedChanged
        If rdoExcel.Checked Then
            txtNombreHoja.Visible = True
            lblTituloExcel.Visible = True
        Else
            txtNombreHoja.Visible = False
            lblTituloExcel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the sheet name and both choices but does not change which controls are visible.
    ''' </summary>
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        txtNombreHoja.Text = ""
        rdoExcel.Checked = False
        rdoXML.Checked = False
    End Sub

End Class
