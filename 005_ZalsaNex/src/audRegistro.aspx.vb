''' <summary>
''' Web page built on BasePage; its load handler runs no page-specific logic.
''' </summary>
Public Class audRegistro
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

        End If

    End Sub
End Class
