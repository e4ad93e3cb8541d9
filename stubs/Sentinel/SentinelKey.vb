' Stand-in for the Sentinel licence key's API (SentinelKey): only the calls ZalsaNex makes. No key
' device can be attached here, so every call answers as when no key is found: no licence is ever
' granted and nothing is read.

Public Class SentinelKey

    ''' <summary>Estado de una llamada correcta.</summary>
    Public Const SP_SUCCESS As Integer = 0
    ''' <summary>Estado cuando no se encuentra ninguna llave conectada.</summary>
    Public Const SP_UNIT_NOT_FOUND As Integer = 3

    ''' <summary>
    ''' Busca la llave del desarrollador con la licencia indicada y la reserva. Devuelve 0 si la
    ''' obtiene, o el estado del error: aquí no hay llave.
    ''' </summary>
    Public Function SFNTGetLicense(ByVal idDesarrollador As UInteger, ByVal llaveSoftware As Byte(), ByVal idLicencia As Integer, ByVal banderas As Integer) As Integer
        Return SP_UNIT_NOT_FOUND
    End Function

    ''' <summary>
    ''' Lee el entero guardado en una celda de la llave. Sin llave el valor queda en 0 y se
    ''' devuelve el estado del error.
    ''' </summary>
    Public Function SFNTReadInteger(ByVal celda As Integer, ByRef valor As Integer) As Integer
        valor = 0
        Return SP_UNIT_NOT_FOUND
    End Function

End Class
