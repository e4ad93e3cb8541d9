''' <summary>
''' Excepcion de la logica de negocio: lleva la lista de errores de negocio encontrados, que la
''' pagina muestra al usuario.
''' </summary>
Public Class ExceptionLogicaNegocio
    Inherits Exception

    Private listaErrores As New List(Of ErrorLogicaNegocio)

    Public Sub agregarError(ByVal errorLogicaNegocio As ErrorLogicaNegocio)
        listaErrores.Add(errorLogicaNegocio)
    End Sub

    Public Function getListaErrores() As List(Of ErrorLogicaNegocio)
        Return listaErrores
    End Function

    ''' <summary>
    ''' El texto de la excepcion: las descripciones de sus errores, separadas por "; ".
    ''' </summary>
    Public Overrides ReadOnly Property Message() As String
        Get
            Return String.Join("; ", listaErrores.Select(Function(errorNegocio) errorNegocio.Descripcion))
        End Get
    End Property

End Class
