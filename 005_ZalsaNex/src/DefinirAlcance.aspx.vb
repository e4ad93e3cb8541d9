Imports Com.Alvozo.AccesoDatos.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.auditar
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
'''
''' PAGINA : Definir Alcance.
''' OBJETIVO: Suministra la funcionalidad de la pagina de definir alcance.
''' LLAMADO POR: Principal.aspx
Partial Public Class DefinirAlcance
    Inherits BasePage
    Dim idControl As Integer
    Dim idAmenaza As Integer

#Region "Métodos del Ciclo de Vida del Page"

    ''' <summary>
    ''' Suministra la funcionalidad para la carga inicial de la pagina.
    ''' </summary>
    ''' <param name="sender">Referencia al objeto DefinirAlcance que dispara el evento.</param>
    ''' <param name="e">Argumentos.</param>
    ''' <remarks>
    ''' FECHA DE CREACION: 6 de Julio de 2007
    ''' </remarks>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Si la pagina se esta cargando por primera vez, se recupera el id de la empresa y el id del estudio.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("idEstudio")) Then
                lblIdEstudio.Text = Request("idEstudio")
            End If

            'Carga la informacion del estudio perteneciente a la pagina
            CargarEstudio(lblIdEstudio.Text)

            'Carga las tecnicas que han sido seleccionadas para el estudio.
            CargarTecnica()

            'Llena la grilla de controles con los controles seleccionados para el estudio y que fueron descompuestos * 1.0
            CargarControl()


            'Visualiza las amenazas asociadas al control focalizado (Primer registro del grid de control)
            If gvControl.Rows.Count > 0 Then
                CargarAmenaza(gvControl.Rows(0).Cells(1).Text)
            End If

            If gvAmenaza.Rows.Count > 0 Then
                'Llena los escenarios donde se puede presentar la amenaza focalizada * 2.0 
                LLenarEscenariosdondeSepuedePresentarAmenaza(gvAmenaza.Rows(0).Cells(1).Text)

                'Llena los objetivos de control evaluados por la amenaza 
                CargarObjetivosControlporAmenaza(gvAmenaza.Rows(0).Cells(1).Text)
            End If

            Dim masterPage As EncabezadoAudap
            Dim strMenu As String
            masterPage = Master
            strMenu = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & _
                      Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            masterPage.CargarMenu("0404", 6, strMenu, lblIdEstudio.Text, lblIdEmpresa.Text)
            masterPage.RutaPagina("0404060104", strMenu)

        End If

        Me.validarEstados()


    End Sub

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Metodo que valida los estados para la etapa 
    ''' </summary>
    Sub validarEstados()
        Dim objetoDao As New audDaoEstadosEtapas
        Dim dsConsultarMaximoEstados As DataSet

        dsConsultarMaximoEstados = objetoDao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))


        If dsConsultarMaximoEstados.Tables(0).Rows(0)("maximo") < Request("id") Then

            Dim masterPage As EncabezadoAudap
            Dim objSitioMapaDao As SiteMapDao = SiteMapDao.ObtenerInstancia()

            objSitioMapaDao.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060101", "0404060105")

            masterPage = Master
            Dim strMenu As String
            strMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & _
                      Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            masterPage.CargarMenu("0404", 8, strMenu, Request("idEstudio"), Request("idEmpresa"))

        End If


    End Sub

    ''' <summary>
    ''' Carga la lista de las tecnicas seleccionadas,
    '''En la lista de desplegable de tecnicas.  
    ''' </summary>
    ''' <remarks>
    ''' FECHA DE CREACION: 6 de Julio de 2007
    ''' </remarks>
    Sub CargarTecnica()

        Dim dsTecnicaListada As System.Data.DataSet
        Dim objetoDaoTecnicaAuditoria As New DaoTecnicaAuditoria
        dsTecnicaListada = objetoDaoTecnicaAuditoria.ConsultarTecnicaSeleccionada(lblIdEmpresa.Text, lblIdEstudio.Text, "C", Left(Request("id"), 6), "")

        drpTecnica.DataSource = dsTecnicaListada.Tables(0)
        drpTecnica.DataTextField = "descripcionLista"
        drpTecnica.DataValueField = "idTecnicaAuditoriaSeleccionada"
        drpTecnica.DataBind()

        CargarControl()

    End Sub

    ''' <summary>
    ''' Carga los controles seleccionados para el estudio.
    ''' </summary>
    ''' <remarks>
    ''' FECHA DE CREACION: 06/12/2007
    ''' </remarks>
    Private Sub CargarControl()
        Dim objetoDaoDefinirAlcanceE7 As New audDaoControlesE6yE7
        Dim dsControl As DataSet
        dsControl = objetoDaoDefinirAlcanceE7.ControlElegidoEtapa6(Me.lblIdEstudio.Text, Me.drpTecnica.SelectedValue)
        Me.gvControl.DataSource = dsControl
        Me.gvControl.DataBind()
        Me.gvControl.Visible = True
    End Sub

    ''' <summary>
    ''' Carga las amenazas asociadas a cada uno de los controles 
    ''' </summary>
    ''' <remarks>
    ''' FECHA DE CREACION: 10 de Diciembre de 2007
    ''' </remarks>
    Private Sub CargarAmenaza(ByVal idControl As Integer)
        Dim objetoDaoDefinirAlcanceE7 As New audDaoAmenazas
        Dim dsAmenaza As DataSet
        dsAmenaza = objetoDaoDefinirAlcanceE7.AmenazasporcontrolPruebasdeCumplimiento(Request("idEstudio"), idControl)
        Me.gvAmenaza.DataSource = dsAmenaza
        Me.gvAmenaza.DataBind()
        Me.gvAmenaza.Visible = True
    End Sub

    ''' <summary>
    ''' Carga la informacion del estudio 
    ''' </summary>
    ''' <remarks>
    ''' FECHA DE CREACION: 11 de Julio de 2008
    ''' </remarks>
    Private Sub CargarEstudio(ByVal idEstudio As Integer)

        Dim dsEstudio As DsEstudio
        Dim objFachada_local As ISistemaGestionRiesgosEtapaUno
        objFachada_local = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = objFachada_local.CargarEstudio(idEstudio)
        Me.lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        Me.lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio

    End Sub


    ''' <summary>
    ''' Navega al reporte del alcance de las pruebas de cumplimiento. 
    ''' </summary>
    ''' <remarks>
    ''' FECHA DE CREACION: 24 de Julio de 2008
    ''' </remarks>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa6/AlcancePruebasCumplimiento.aspx?IdEmpresa=" & Request("idEmpresa") & "&IdEstudio=" & _
                         Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
#End Region


#Region "Eventos de Controles"
    ''' <summary>
    ''' Suministra la funcionalidad para cuando se cambie de tecnica 
    ''' </summary>
    ''' <param name="sender">Referencia al objeto DefinirAlcance que dispara el evento.</param>
    ''' <param name="e">Argumentos.</param>
    ''' <remarks>
    ''' FECHA DE CREACION: 5 de Junio de 2008
    ''' </remarks>
    Private Sub drpTecnica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpTecnica.SelectedIndexChanged

        Me.gvControl.SelectedIndex = 0
        Me.gvAmenaza.SelectedIndex = 0
        Me.CargarControl()
        If Me.gvControl.Rows.Count > 0 Then
            Me.CargarAmenaza(Me.gvControl.Rows.Item(0).Cells(1).Text)
            If Me.gvAmenaza.Rows.Count > 0 Then
                Me.LLenarEscenariosdondeSepuedePresentarAmenaza(Me.gvAmenaza.Rows.Item(0).Cells(1).Text)
                Me.CargarObjetivosControlporAmenaza(Me.gvAmenaza.Rows.Item(0).Cells(1).Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Suministra la funcionalidad para cuando se cambie un control.  
    ''' </summary>
    ''' <param name="sender">Referencia al objeto DefinirAlcance que dispara el evento.</param>
    ''' <param name="e">Argumentos.</param>
    ''' <remarks>
    ''' FECHA DE CREACION: 5 de Junio de 2008
    ''' </remarks>
    Protected Sub gvControl_SelectedIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvControl.SelectedIndexChanging
        Me.idControl = gvControl.Rows(e.NewSelectedIndex).Cells(1).Text
        Me.CargarAmenaza(Me.idControl)
        Me.gvAmenaza.SelectedIndex = 0
        If Me.gvAmenaza.Rows.Count > 0 Then
            Me.LLenarEscenariosdondeSepuedePresentarAmenaza(Me.gvAmenaza.Rows.Item(0).Cells(1).Text)
            Me.CargarObjetivosControlporAmenaza(Me.gvAmenaza.Rows.Item(0).Cells(1).Text)
        End If
    End Sub

    ''' <summary>
    ''' Suministra la funcionalidad para cuando se cambie una amenaza 
    ''' </summary>
    ''' <param name="sender">Referencia al objeto DefinirAlcance que dispara el evento.</param>
    ''' <param name="e">Argumentos.</param>
    ''' <remarks>
    ''' FECHA DE CREACION: 5 de Junio de 2008
    ''' </remarks>
    Protected Sub gvAmenaza_SelectedIndexChanging1(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvAmenaza.SelectedIndexChanging
        Me.idAmenaza = gvAmenaza.Rows(e.NewSelectedIndex).Cells(1).Text
        Me.LLenarEscenariosdondeSepuedePresentarAmenaza(Me.idAmenaza)
        Me.CargarObjetivosControlporAmenaza(Me.idAmenaza)
    End Sub

#End Region

#Region "Escenarios"

    ''' <summary>
    ''' Llena los escenarios que se van evaluar para poder detectar una amenaza 
    ''' </summary>
    ''' <param name="idAmenaza">Id de la amenaza </param>
    ''' <remarks>
    ''' FECHA DE CREACION: 17 de Diciembre de 2007
    ''' </remarks>
    Protected Sub LLenarEscenariosdondeSepuedePresentarAmenaza(ByVal idAmenaza As Object)
        Dim dsEscenarios As System.Data.DataSet
        Dim daoHallazgo As New audDaoHallazgos
        dsEscenarios = daoHallazgo.ConsultarEscenariosporAmenaza(Request("idEstudio"), idAmenaza)
        '' Pregunto si existen escenarios y amenazas sino lo oculto
        If dsEscenarios.Tables(0).Rows.Count <= 0 Then
            Me.gvEscenario.Visible = False
        Else
            Me.gvEscenario.DataSource = dsEscenarios.Tables(0)
            Me.gvEscenario.DataBind()
            Me.gvEscenario.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Llena los objetivos del control evaluados por esta amenaza
    ''' </summary>
    ''' <param name="idAmenaza">Id de la amenaza</param>
    ''' <remarks>
    ''' FECHA DE CREACION: 19 de Diciembre de 2007
    ''' </remarks>
    Protected Sub CargarObjetivosControlporAmenaza(ByVal idAmenaza As Object)
        Dim dsObjetivos As System.Data.DataSet
        Dim daoControlesE6yE7 As New audDaoObjetivosControlE6
        dsObjetivos = daoControlesE6yE7.ObjetivosdeControlporAmenaza(Request("idEstudio"), idAmenaza)
        '' Pregunto si existen objetivos para la amenaza sino lo oculto
        If dsObjetivos.Tables(0).Rows.Count <= 0 Then
            Me.gvObjetivo.Visible = False
        Else
            Me.gvObjetivo.DataSource = dsObjetivos.Tables(0)
            Me.gvObjetivo.DataBind()
            Me.gvObjetivo.Visible = True
        End If
    End Sub

#End Region

End Class
