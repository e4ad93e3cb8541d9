Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Control que muestra al usuario los errores de una excepción: cada error de negocio de una
''' ExceptionLogicaNegocio, o el mensaje de cualquier otra excepción.
''' </summary>
Public Class UCErroresLogicaNegocio
    Inherits System.Web.UI.UserControl

    Public Sub llenarErrores(ByVal excepcion As Exception)
        blErrores.Items.Clear()
        Dim excepcionNegocio As ExceptionLogicaNegocio = TryCast(excepcion, ExceptionLogicaNegocio)
        If excepcionNegocio IsNot Nothing Then
            For Each errorNegocio As ErrorLogicaNegocio In excepcionNegocio.getListaErrores()
                blErrores.Items.Add(errorNegocio.Descripcion)
            Next
        Else
            blErrores.Items.Add(excepcion.Message)
        End If
    End Sub

End Class
