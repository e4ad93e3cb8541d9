Imports System
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.audConfiguracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos


Public Class SeleccionCriterio
    Inherits BasePage

#Region "Menu"
    ''' <summary>
    ''' Método que realiza la navegación de las pestañas por click en el menú
    ''' <pa/>Ingreso: No tiene parámetros de entrada
    ''' <pa/>Salida: No tiene parámetros de salida
    ''' </summary>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        mvCaracteristicaInformacion.ActiveViewIndex = Integer.Parse(e.Item.Value)
        For i As Integer = 0 To MenuPestanas.Items.Count - 1
            If i = e.Item.Value Then
                If CDbl(e.Item.Value) = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If CDbl(e.Item.Value) = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items.Item(i).Selectable = True
                lblExito.Visible = False
            End If
        Next
    End Sub
#End Region

#Region "Eventos de la pagina"
    ''' <summary>
    ''' Método que se invoca al cargar la pagina
    ''' <pa/>Ingreso: Objeto que produce el evento (Page), Evento del objeto (Load)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            MenuPestanas.Items(0).Selected = True
            MenuPestanas.StaticSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderColor = System.Drawing.Color.Black
            MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
            'Mostramos los id de la empresa y el estudio
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("idEstudio")) Then
                Me.lblIdEstudio.Text = Request("idEstudio")
            End If
            CargarEstudio(CInt(lblIdEstudio.Text))
            Me.CargarCaracteristicas()
            Me.ValidarsiExistenToDos()
            Me.Permisos()
            Me.EstadoCaracteristica()


        End If
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Método que verifica si el estudio esta cerrado
    ''' <pa/>Ingreso:no tiene
    ''' <pa/>Salida: no tiene
    ''' </summary>
    Private Sub Permisos()
        Dim DaoCierre As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim datos As DataSet = DaoCierre.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        If datos.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            Me.btnCriterioPasa.Enabled = False
            Me.btnCriterioPasaUno.Enabled = False
            Me.btnCriterioQuita.Enabled = False
            Me.btnCriterioQuitaUno.Enabled = False
            Me.btnQuitarTodas.Enabled = False
            Me.btnQuitarUna.Enabled = False
            Me.btnPasarUna.Enabled = False
            Me.btnPasarTodas.Enabled = False
        End If
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet
        ds = Dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Me.lblIdEmpresa.Text), 0)
        Dim perfilUs As Object = ds.Tables(0).Rows(0).Item("idPerfil")
        If (perfilUs = Sesion.perfilEnum.Lider_del_equipo _
                        OrElse perfilUs = 17 _
                        OrElse perfilUs = Sesion.perfilEnum.Gestor_de_empresa _
                        OrElse perfilUs = 6) Then
            Me.btnCriterioPasa.Enabled = False
            Me.btnCriterioPasaUno.Enabled = False
            Me.btnCriterioQuita.Enabled = False
            Me.btnCriterioQuitaUno.Enabled = False
            Me.btnQuitarTodas.Enabled = False
            Me.btnQuitarUna.Enabled = False
            Me.btnPasarUna.Enabled = False
            Me.btnPasarTodas.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Muestra el color del boton ToDo
    ''' <pa/>Ingreso:no tiene datos de entrada
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub ValidarsiExistenToDos()

        Dim notas As DataSet
        Dim agregar As Boolean = False
        Dim DaoNotasAuditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim ds As DataSet
        Dim DaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = DaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        If (ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor _
                    Or ds.Tables(0).Rows(0).Item("idPerfil") = 17) Then
            notas = DaoNotasAuditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            notas = DaoNotasAuditor.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        For Each fila As DataRow In notas.Tables(0).Rows
            If Trim(fila.Item("estado")) = "P" Then
                agregar = True
                Exit For
            End If
        Next
        If agregar = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub
    ''' <summary>
    ''' Método que carga los datos del estudio
    ''' <pa/>Ingreso: id del estudio
    ''' <pa/>Salida: no tiene salida
    ''' </summary>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)
        Dim estudio As DsEstudio
        Dim sistemaGestion As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = sistemaGestion.CargarEstudio(idEstudio)
        Me.lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa
        Me.lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
    End Sub

    ''' <summary>
    ''' Método que pasa una característica
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Protected Sub btnPasarUna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasarUna.Click

        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Actualizado As Boolean = False
        For Each FilaGrid As GridViewRow In Me.gvCaracteristicaElegible.Rows
            If CType(FilaGrid.FindControl("chkCaracteristicaElegible"), CheckBox).Checked = True Then 'Verificar si fue marcado
                DAOCriterioCobit.AgregarCaracteristicaEstudio(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CInt(gvCaracteristicaElegible.DataKeys(FilaGrid.RowIndex).Value))
                Actualizado = True
            End If
        Next
        If Actualizado = True Then
            CargarCaracteristicas()
            Me.EstadoCaracteristica("0404070402")
        End If
    End Sub

    ''' <summary>
    ''' Método que pasa todas la carcateristicas
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Protected Sub btnPasarTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasarTodas.Click
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Actualizado As Boolean = False
        For Each FilaGrid As GridViewRow In Me.gvCaracteristicaElegible.Rows
            DAOCriterioCobit.AgregarCaracteristicaEstudio(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CInt(gvCaracteristicaElegible.DataKeys(FilaGrid.RowIndex).Value))
            Actualizado = True
        Next
        If Actualizado = True Then
            CargarCaracteristicas()
            Me.EstadoCaracteristica("0404070402")
        End If
    End Sub

    ''' <summary>
    ''' Método que quita una caracteristica
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Protected Sub btnQuitarUna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarUna.Click
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Actualizado As Boolean = False
        Dim encontrado As Integer
        For Each Fila As GridViewRow In Me.gvCaracteristicaElegida.Rows
            If CType(Fila.FindControl("chkCaracteristicaElegida"), CheckBox).Checked = True Then 'Verificar si fue marcado

                encontrado = DAOCriterioCobit.QuitarCaracteristicaEstudio(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CInt(gvCaracteristicaElegida.DataKeys(Fila.RowIndex).Value))
                Actualizado = True
            End If
        Next
        If Actualizado = True Then
            CargarCaracteristicas()
            Me.EstadoCaracteristica("0404070402")
        End If
    End Sub
    ''' <summary>
    ''' Método que quita todas las caracteristicas
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub btnQuitarTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarTodas.Click
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Actualizado As Boolean = False
        Dim encontrado As Integer
        For Each Fila As GridViewRow In Me.gvCaracteristicaElegida.Rows

            encontrado = DAOCriterioCobit.QuitarCaracteristicaEstudio(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CInt(gvCaracteristicaElegida.DataKeys(Fila.RowIndex).Value))
            Actualizado = True
        Next
        If Actualizado = True Then
            CargarCaracteristicas()
            Me.EstadoCaracteristica("0404070402")
        End If
    End Sub

#End Region

#Region "metodos Caracteristica"
    ''' <summary>
    ''' Método que actualiza las listas de las caracteristicas seleccionadas y las disponibles
    ''' <pa/>Ingreso: no tiene datos de entrada
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub CargarCaracteristicas()
        Dim ConsultasCaracteristica As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Info As DataSet
        Info = ConsultasCaracteristica.ConsultarCaracteristicaPorSeleccionar(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text))
        If Info.Tables(0).Rows.Count > 0 Then
            gvCaracteristicaElegible.DataSource = Info
            gvCaracteristicaElegible.DataBind()
            gvCaracteristicaElegible.Visible = True
        Else
            gvCaracteristicaElegible.Visible = False
        End If
        Me.btnReporte.Enabled = False
        Dim Informa As DataSet
        Informa = ConsultasCaracteristica.ConsultarCaracteristicaSeleccionada(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "")
        If Informa.Tables(0).Rows.Count > 0 Then
            gvCaracteristicaElegida.DataSource = Informa
            gvCaracteristicaElegida.DataBind()
            gvCaracteristicaElegida.Visible = True
            Me.btnReporte.Enabled = True
            ListarCaracteristica()
            CargarCriterio()
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = True
        Else
            drpCaracteristica.Items.Clear()
            gvCaracteristicaElegida.Visible() = False
            MenuPestanas.Items(0).Selectable = True
            MenuPestanas.Items(1).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Método que muestra la descripcion de la caracteristica marcada
    ''' <pa/>Ingreso: Objeto que produce el evento (CheckBox), Evento del objeto (CheckedChanged)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Protected Sub chkCaracteristica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim chkSeleccion As CheckBox = CType(sender, CheckBox)
        chkSeleccion.Focus()
        Dim ConfiguracionAuditoria As IaudConfiguracionAuditoria
        Dim FilaGrid As GridViewRow = CType(chkSeleccion.NamingContainer, GridViewRow)
        Dim lblCaracteristica As Label = CType(FilaGrid.FindControl("lblidCaracteristica"), Label)
        ConfiguracionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionAuditoria)
        If chkSeleccion.Checked Then
            Dim Tabla As DataSet = ConfiguracionAuditoria.ConsultarCriterioCobitPorId(CInt(lblIdEmpresa.Text), lblCaracteristica.Text)
            If Tabla.Tables(0).Rows.Count = 0 Then
                txtDescripcionCaracteristica.Text = ""
            Else
                lblDescripcion.Text = GetLocalResourceObject("DescripcionCaracteristica") & ": " & lblCaracteristica.Text
                txtDescripcionCaracteristica.Text = Tabla.Tables(0).Rows(0).Item("descripcionCriterio")
            End If
        Else
            txtDescripcionCaracteristica.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Método que muestra la descripcion de un id de carcateristica
    ''' <pa/>Ingreso: id carcateristica
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Public Sub DescribirCaracteristica(ByVal idCaracteristica As Integer)
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Tabla As DataSet = DAOCriterioCobit.ConsultarCaracteristicaSeleccionada(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CStr(idCaracteristica))
        txtDescribeCaracteristica.Text = ""
        If Tabla.Tables(0).Rows.Count > 0 Then
            txtDescribeCaracteristica.Text = CType(Tabla.Tables(0).Rows(0).Item("descripcionCriterio"), String)
        End If
    End Sub

    ''' <summary>
    ''' Método que muestra como select caracteristicas
    ''' <pa/>Ingreso: no tiene datos de entrada
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub ListarCaracteristica()
        Dim ConsultasCaracteristica As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Info As DataSet
        Info = ConsultasCaracteristica.ConsultarCaracteristicaSeleccionada(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "")
        For Each Fila As DataRow In Info.Tables(0).Rows
            Fila.Item("nombreCaracteristica") = Fila.Item("nombreCaracteristica") & " - " & GetLocalResourceObject("SinRelacion")
        Next
        drpCaracteristica.DataTextField = "nombreCaracteristica"
        drpCaracteristica.DataValueField = "idCriterioEstudio"
        drpCaracteristica.DataSource = Info.Tables(0)
        drpCaracteristica.DataBind()
        Me.DescribirCaracteristica(CInt(drpCaracteristica.SelectedValue))
        Me.EstadoCaracteristica()
    End Sub

    ''' <summary>
    ''' Muestra los colores de las nuevas caracteristicas no contradas
    ''' <pa/>Ingreso:no tiene datos de entrada
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub EstadoCaracteristica(Optional ByVal MenuLimite As String = "")
        Dim DaoCaracteristicas As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Pregunta As Boolean = False
        Dim Tabla As DataSet = DaoCaracteristicas.ConsultarCaracteristicaSinPregunta(CInt(lblIdEstudio.Text))
        If drpCaracteristica.Items.Count > 0 Then 'Hay caracteristicas
            Pregunta = True
        End If
        For i As Integer = 0 To drpCaracteristica.Items.Count - 1
            drpCaracteristica.Items.Item(i).Text = Replace(drpCaracteristica.Items.Item(i).Text, CStr(GetLocalResourceObject("SinRelacion")), CStr(GetLocalResourceObject("ConRelacion")))
            For Each fila As DataRow In Tabla.Tables(0).Rows
                If drpCaracteristica.Items.Item(i).Value = fila.Item("idCriterioEstudio") Then
                    drpCaracteristica.Items.Item(i).Text = Replace(drpCaracteristica.Items.Item(i).Text, CStr(GetLocalResourceObject("ConRelacion")), CStr(GetLocalResourceObject("SinRelacion")))
                    Pregunta = False
                End If
            Next
        Next

        Me.btnCheckList.Enabled = False

        For j As Integer = 0 To drpCaracteristica.Items.Count - 1
            If drpCaracteristica.Items.Item(j).Text.Contains(CStr(GetLocalResourceObject("ConRelacion"))) Then
                Me.btnCheckList.Enabled = True
                Exit For
            End If
        Next

        Dim SiteMapDao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao

        If Pregunta Then
            Dim UltimoMenuTerminado As String = SiteMapDao.UltimoMenuTerminado(CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))
            Dim MenuAcutal As String = IIf(UltimoMenuTerminado > "0404070402", UltimoMenuTerminado, "0404070402")
            If MenuLimite <> "" Then
                MenuAcutal = MenuLimite
            End If
            SiteMapDao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", MenuAcutal)
        Else
            SiteMapDao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "0404070401", "0404070401")
        End If

        Dim encabezado As EncabezadoAudap

        encabezado = CType(Me.Master, EncabezadoAudap)
        Dim paramentros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")
        encabezado.CargarMenu("0404", 6, paramentros, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
        encabezado.RutaPagina(Request("id"), paramentros)

    End Sub

    ''' <summary>
    ''' Muestra datos de la nueva caracteristica
    ''' <pa/>Ingreso:objeto, evento
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub drpCaracteristica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpCaracteristica.SelectedIndexChanged
        Me.CargarCriterio()
        Me.DescribirCaracteristica(CInt(drpCaracteristica.SelectedValue))
    End Sub

#End Region

#Region "Metodos Criterio"
    ''' <summary>
    ''' Método que pasa todos los criterios a la lista elegida
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene dats de salida
    ''' </summary>
    Private Sub btnCriterioPasa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCriterioPasa.Click
        For Each FilaGrid As GridViewRow In Me.gvCriterioElegible.Rows
            CType(FilaGrid.FindControl("chkCriterioElegible"), CheckBox).Checked = True
        Next
        btnCriterioPasaUno_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Método que pasa un criterio a la lista elegida
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub btnCriterioPasaUno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCriterioPasaUno.Click
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Tabla As DataSet = DAOCriterioCobit.ConsultarCaracteristicaSinPregunta(CInt(lblIdEstudio.Text))
        Dim Actualizado As Boolean = False
        For Each FilaGrid As GridViewRow In Me.gvCriterioElegible.Rows
            If CType(FilaGrid.FindControl("chkCriterioElegible"), CheckBox).Checked = True Then 'Verificar si fue marcado
                DAOCriterioCobit.AgregarCriterioEstudio(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), _
                              CInt(Me.drpCaracteristica.SelectedValue), CInt(gvCriterioElegible.DataKeys(FilaGrid.RowIndex).Value))
                Actualizado = True
            End If
        Next
        If Actualizado = True Then
            Me.EstadoCaracteristica("0404070402")
            CargarCriterio()
        End If
    End Sub

    ''' <summary>
    ''' Método que quita uun criterios a la lista no elegida
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub btnCriterioQuitaUno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCriterioQuitaUno.Click
        Dim DAOCriterioCobit As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Actualizado As Boolean = False
        For Each FilaGrid As GridViewRow In Me.gvCriterioElegido.Rows
            If CType(FilaGrid.FindControl("chkCriterioElegido"), CheckBox).Checked = True Then 'Verificar si fue marcado
                DAOCriterioCobit.QuitarCriterioEstudio(CInt(gvCriterioElegido.DataKeys(FilaGrid.RowIndex).Value))
                Actualizado = True
            End If
        Next
        If Actualizado = True Then
            Me.EstadoCaracteristica("0404070402")
            CargarCriterio()
        End If
    End Sub

    ''' <summary>
    ''' Método que quita todos  los criterios a la lista no elegida
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub btnCriterioQuita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCriterioQuita.Click
        For Each FilaGrid As GridViewRow In Me.gvCriterioElegido.Rows
            CType(FilaGrid.FindControl("chkCriterioElegido"), CheckBox).Checked = True
        Next
        btnCriterioQuitaUno_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Actualiza las caarcteristicasndespues de borrar
    ''' <pa/>Ingreso:no tiene datos de entrada
    ''' <pa/>Salida: no tiene datos de salida
    ''' </summary>
    Private Sub CargarCriterio()
        Dim DaoCriterios As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoCriterioCobit
        Dim Tabla As DataSet = DaoCriterios.ConsultarCaracteristicaSeleccionada(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), Me.drpCaracteristica.SelectedValue)
        Dim info As DataSet = DaoCriterios.CriterioElegible(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), CType(Tabla.Tables(0).Rows(0).Item("idCriterio"), String))
        If info.Tables(0).Rows.Count > 0 Then
            gvCriterioElegible.DataSource = info
            gvCriterioElegible.DataBind()
            gvCriterioElegible.Visible = True
        Else
            gvCriterioElegible.Visible = False
        End If
        Dim informa As DataSet = DaoCriterios.CriterioElegido(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), Me.drpCaracteristica.SelectedValue)
        gvCriterioElegido.DataSource = informa
        gvCriterioElegido.DataBind()
    End Sub

    ''' <summary>
    ''' realiza la consulta dependiendo del boton
    ''' <pa/>Ingreso: Objeto que produce el evento (Button), Evento del objeto (Click)
    ''' <pa/>salida: no tienes datos de sailidas
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckList.Click, btnAgregarToDos.Click, btnReporte.Click, btnMantenimiento.Click
        Dim boton As String = CType(sender, Button).ID
        If boton = "btnAgregarToDos" Then
            Response.Redirect( _
                "~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text _
                & "&idEstudio=" & Me.lblIdEstudio.Text & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
        ElseIf boton = "btnMantenimiento" Then
            Response.Redirect("~/audConfiguracion/ListarCriterioCobit.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&mod=ar")
        ElseIf boton = "btnCheckList" Then   'Muestra el reporte con las preguntas de este estudio

            Response.Redirect("~/Reportes/audEtapa7/CuestionarioCobit.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&Formato=F&id=" & Request("id"))
        ElseIf boton = "btnReporte" Then
            Response.Redirect("~/Reportes/audEtapa7/CaracteristicaSeleccionada.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&Formato=F&id=" & Request("id"))
        End If
    End Sub


#End Region
End Class
