''' <summary>
''' Un error de una regla de negocio, con el texto que se muestra al usuario.
''' </summary>
Public Class ErrorLogicaNegocio

    Private _descripcion As String

    Public Property Descripcion() As String
        Get
            Return _descripcion
        End Get
        Set(ByVal value As String)
            _descripcion = value
        End Set
    End Property

End Class
