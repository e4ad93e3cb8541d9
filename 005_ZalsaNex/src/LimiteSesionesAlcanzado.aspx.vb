''' <summary>
''' Offers a logout link that redirects the user to the login page.
''' </summary>
Public Class LimiteSesionesAlcanzado
  Inherits System.Web.UI.Page

  Private Sub lbLogOut_Click(sender As Object, e As EventArgs) Handles lbLogOut.Click
    Response.Redirect("../Login.aspx")
  End Sub

End Class
