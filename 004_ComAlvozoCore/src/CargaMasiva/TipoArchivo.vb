' Lists the file kinds accepted for bulk loading, Excel and XML.
Namespace CargaMasiva
Public Enum TipoArchivo
    Excel = 1
    XML = 2
End Enum
End Namespace
