Namespace CargaMasiva.Excepcion
''' <summary>
''' Un error encontrado al cargar un archivo
''' </summary>
Public Class ErrorCargaMasiva
    Public Property Descripcion As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal descripcion As String)
        Me.Descripcion = descripcion
    End Sub
End Class
End Namespace
