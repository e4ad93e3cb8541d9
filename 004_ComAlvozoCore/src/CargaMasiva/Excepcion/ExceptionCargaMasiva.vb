Namespace CargaMasiva.Excepcion
''' <summary>
''' Excepción de la carga masiva con la lista de errores del archivo. Cuando se lanza, no se ha
''' guardado ninguna fila.
''' </summary>
Public Class ExceptionCargaMasiva
    Inherits Exception

    Private listaErrores As New List(Of ErrorCargaMasiva)

    Public Sub agregarError(ByVal errorCarga As ErrorCargaMasiva)
        listaErrores.Add(errorCarga)
    End Sub

    Public Function getListaErrores() As List(Of ErrorCargaMasiva)
        Return listaErrores
    End Function

    Public Overrides ReadOnly Property Message As String
        Get
            Dim descripciones As New List(Of String)
            For Each errorCarga As ErrorCargaMasiva In listaErrores
                descripciones.Add(errorCarga.Descripcion)
            Next
            Return String.Join(Environment.NewLine, descripciones)
        End Get
    End Property
End Class
End Namespace
