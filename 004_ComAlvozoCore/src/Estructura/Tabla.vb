Namespace Estructura
''' <summary>
''' Estructura de una tabla de la base de datos que se llena por carga masiva
''' </summary>
''' <remarks>
''' Se lee de los archivos de estructuras del sitio al iniciar la aplicación
''' </remarks>
Public Class Tabla
    ''' <summary>
    ''' Nombre de la tabla en la base de datos
    ''' </summary>
    Public Property Nombre As String
    ''' <summary>
    ''' 1 si la tabla se ofrece en la página de carga masiva
    ''' </summary>
    Public Property CargaMasiva As Integer
    ''' <summary>
    ''' Campos que se insertan en la tabla, en el orden del archivo de estructura
    ''' </summary>
    Public ReadOnly Property Campos As New List(Of Campo)
End Class
End Namespace
