''' <summary>
''' Página base de las páginas de la aplicación: da el master tipado y el modo de solo lectura del
''' perfil de consulta, del que cada página excluye los controles que ese perfil sí puede usar.
''' </summary>
Public Class BasePage
    Inherits System.Web.UI.Page

    ''' <summary>Niveles de menú del sitio que las páginas pasan a EncabezadoAudap.CargarMenu*.</summary>
    Public Enum MenuSitio
        siteMapExternas = 8
    End Enum

    ''' <summary>Perfil que solo consulta: sus páginas se muestran en solo lectura.</summary>
    Private Const PERFIL_SOLO_LECTURA As Integer = 6

    Private _controlesExcluidosReadOnly As New List(Of Control)

    ''' <summary>El master de las páginas de la aplicación.</summary>
    Public Shadows ReadOnly Property Master() As EncabezadoAudap
        Get
            Return CType(MyBase.Master, EncabezadoAudap)
        End Get
    End Property

    Protected ReadOnly Property CSFZalsaNex() As MenuSitio
        Get
            Return MenuSitio.siteMapExternas
        End Get
    End Property

    ''' <summary>Controles que siguen habilitados cuando la página se muestra en solo lectura.</summary>
    Public ReadOnly Property ControlesExcluidosReadOnly() As List(Of Control)
        Get
            Return _controlesExcluidosReadOnly
        End Get
    End Property

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim sesionActual As Sesion = TryCast(Session(WebCambios.DATOS_SESION), Sesion)
        If sesionActual IsNot Nothing AndAlso sesionActual.IdPerfil = PERFIL_SOLO_LECTURA Then
            Dim contenido As Control = Me.Form
            If MyBase.Master IsNot Nothing Then
                contenido = MyBase.Master.FindControl("ContenidoPrincipal")
            End If
            If contenido IsNot Nothing Then
                DeshabilitarControles(contenido)
            End If
        End If
    End Sub

    ''' <summary>Deshabilita los controles de edición y los botones, salvo los excluidos y lo que contienen.</summary>
    Private Sub DeshabilitarControles(ByVal contenedor As Control)
        For Each control As Control In contenedor.Controls
            If _controlesExcluidosReadOnly.Contains(control) Then
                Continue For
            End If
            If TypeOf control Is IButtonControl OrElse TypeOf control Is IEditableTextControl OrElse _
               TypeOf control Is ListControl OrElse TypeOf control Is CheckBox OrElse TypeOf control Is FileUpload Then
                CType(control, WebControl).Enabled = False
            End If
            If control.HasControls() Then
                DeshabilitarControles(control)
            End If
        Next
    End Sub

End Class
