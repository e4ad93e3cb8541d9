Imports ZalsaNex.BasePageUsuarios
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
''' <summary>
''' Page that shows a study's results under menu tabs, where each tab picks a view of the MultiView;
''' on first load it sets up the master page's menu and path and fills in the company and study
''' names.
''' </summary>
Public Class ListaEjecucionSeguimiento
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIdEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblAreassSinOpinion As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblareaSeleccionada As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEstudio As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblResultadosporSitioyamenaza As Global.System.Web.UI.WebControls.Label
    Protected WithEvents MenuPestanas As Global.System.Web.UI.WebControls.Menu
    Protected WithEvents mvResultadoEvaluacionporAreaSitio As Global.System.Web.UI.WebControls.MultiView
    Protected WithEvents vwResultadosporSitio As Global.System.Web.UI.WebControls.View
    Protected WithEvents vwHallazgos As Global.System.Web.UI.WebControls.View

    ' ''' <summary> Control de Flujo que permitiran conocer la empresa, estudio y area </summary>
    Public idEmpresa As Integer
    ''' <summary>
    ''' Like idEmpresa, this is set only on the first request, so it stays 0 on postbacks because
    ''' each request builds a new page instance.
    ''' </summary>
    Public idEstudio As Integer
    Public idEstudioCategoria As Integer
    Public actualizarEstado As Boolean
    ''' <summary>numero de areas que no tienen Conclusion Diligenciada </summary>
    Private AreasSinOpinion As Integer = 0
    
    ' ''' <summary>
    'Fecha: 11 de Agosto de 2015
    ' ''' Descripcion: Permite Seleccionar los items del menu
    ' ''' </summary>
    ' ''' <param name="sender">Referencia de los elementos que intervienen para cargar tabs</param>
    ' ''' <param name="e"></param>
    ' ''' <remarks>Carga die Tabs</remarks>
    Protected Sub MenuPestanas_MenuItemClick(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.MenuEventArgs) Handles MenuPestanas.MenuItemClick
        ' Item values must be integer strings that are valid view indexes; a non-numeric value
        ' makes Integer.Parse throw.
        mvResultadoEvaluacionporAreaSitio.ActiveViewIndex = Integer.Parse(e.Item.Value)
        For i As Integer = 0 To (MenuPestanas.Items.Count - 1)
            ' The loop index is compared with the item value, so each tab's value must equal its
            ' position. For example, clicking value "1" shows view 1, makes item 1 unselectable
            ' and makes items 0 and 2 selectable again.
            If i = e.Item.Value Then
                ' Only values 0, 1 and 2 disable the clicked item; a clicked item with any other
                ' value stays selectable.
                If e.Item.Value = 0 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 1 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
                If e.Item.Value = 2 Then
                    MenuPestanas.Items(i).Selectable = False
                End If
            Else
                MenuPestanas.Items(i).Selectable = True
            End If
        Next
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ''Validacion de Pantallas
        If Not Page.IsPostBack Then
            ' Only on the first request is the first tab marked selected and given a solid black
            ' border for its selected style.
            Me.MenuPestanas.Items(0).Selected = True
            Me.MenuPestanas.StaticSelectedStyle.BorderColor = Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderColor = Drawing.Color.Black
            Me.MenuPestanas.DynamicSelectedStyle.BorderStyle = BorderStyle.Solid
            Me.MenuPestanas.StaticSelectedStyle.BorderStyle = BorderStyle.Solid
        End If
        
        If Not IsPostBack Then
            Dim master As EncabezadoAudap
            master = Me.Master
            ' Raw request values are joined into a query string that is passed on, so the menu and
            ' page path links carry the same company, user and study.
            Dim parametros As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")
            ' Request lookups ignore the key's case, so "idEstudio" and "IdEstudio" read the same
            ' value.
            master.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            master.RutaPagina("0404060301", parametros)

            If Not IsNothing(Request("IdEmpresa")) Then
                ' The request value is converted implicitly; a non-numeric value throws here.
                idEmpresa = Request("IdEmpresa")
            End If

            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")
                ' Names are loaded only when a study id is present, so the labels keep their
                ' markup text otherwise.
                obtenerNombreEmpresaAndEstudio(idEstudio)
            End If
        End If
    End Sub
    
    ' ''' <summary>
    ' ''' Descripcion: Carga el nombre del estudio y el de la empresa
    ' ''' </summary>
    ' ''' <param name="idEstudio">id del estudio</param>
    Private Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' Gets the risk management service through the service locator rather than creating it
        ' here.
        Dim sisGest As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As DsEstudio = sisGest.CargarEstudio(idEstudio)
        ' Reads only the first row of the study table; an empty result makes this index throw.
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
    End Sub
End Class
