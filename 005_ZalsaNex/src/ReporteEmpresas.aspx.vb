Imports Com.Alvozo.Reportes
Public Class ReporteEmpresas
    Inherits BasePage

    ''' <summary>
    ''' Does nothing on load: no company filter or header menu is set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
