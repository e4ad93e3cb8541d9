Namespace Estructura
''' <summary>
''' Campo de una tabla de carga masiva
''' </summary>
Public MustInherit Class Campo
    ''' <summary>
    ''' Nombre de la columna en la tabla de la base de datos
    ''' </summary>
    Public Property Nombre As String
    ''' <summary>
    ''' Si es verdadero, una fila sin valor para el campo es un error
    ''' </summary>
    Public Property Requerido As Boolean
End Class
End Namespace
