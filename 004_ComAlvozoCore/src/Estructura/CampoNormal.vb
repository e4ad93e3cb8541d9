Namespace Estructura
''' <summary>
''' Campo cuyo valor se toma tal cual de una columna del archivo
''' </summary>
Public Class CampoNormal
    Inherits Campo
    ''' <summary>
    ''' Nombre de la columna en el archivo (encabezado en Excel, elemento en XML)
    ''' </summary>
    Public Property NombreAlias As String
    ''' <summary>
    ''' Tipo del valor: Texto, Decimal o Booleano
    ''' </summary>
    Public Property Tipo As String
    ''' <summary>
    ''' Valor que toma el campo cuando el archivo no lo trae; Nothing si no tiene
    ''' </summary>
    Public Property ValorPorDefecto As String
End Class
End Namespace
