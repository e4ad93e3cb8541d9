''' <summary>
''' Shows today's date in lblHora each time a page using this header master loads.
''' </summary>
Public Class EncabezadoAudapExterno
    Inherits System.Web.UI.MasterPage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        obtenerFechaSistema()
    End Sub
    Protected Sub obtenerFechaSistema()
        Dim fechaHora
        fechaHora = System.DateTime.Today
        lblHora.Text = fechaHora
    End Sub
End Class
