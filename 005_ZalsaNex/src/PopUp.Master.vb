''' <summary>
''' Master page for pop-up pages; its Load handler does nothing.
''' </summary>
Public Class PopUp
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
