' Stand-in for SentinelKeysLicense, the class the Sentinel toolkit generates with the developer's
' licence data (SOFTWARE_KEY). That data can't be had here, so the key stays empty.

Public Class SentinelKeysLicense

    ''' <summary>Datos de la licencia del desarrollador que se entregan a la llave.</summary>
    Public SOFTWARE_KEY As Byte()

    Public Sub Initialize_SOFTWARE_KEY()
        SOFTWARE_KEY = New Byte() {}
    End Sub

End Class
