Namespace Estructura
''' <summary>
''' Campo llave de otra tabla. El archivo no trae la llave sino los valores de los campos de cruce,
''' con los que se busca el registro en la tabla de referencia.
''' </summary>
''' <remarks>
''' Un campo de cruce puede ser a su vez una referencia, que se resuelve antes de buscar
''' </remarks>
Public Class CampoReferencia
    Inherits Campo
    ''' <summary>
    ''' Tabla donde se busca el registro referenciado
    ''' </summary>
    Public Property TablaReferencia As String
    ''' <summary>
    ''' Columna de la tabla de referencia cuyo valor se guarda en el campo
    ''' </summary>
    Public Property CampoLlave As String
    ''' <summary>
    ''' Campos de la tabla de referencia que identifican el registro
    ''' </summary>
    Public ReadOnly Property CamposCruce As New List(Of Campo)
End Class
End Namespace
